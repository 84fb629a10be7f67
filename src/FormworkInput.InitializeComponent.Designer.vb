Partial Class FormworkInput
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormworkInput))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.FrmHPPlusExtra = New System.Windows.Forms.GroupBox()
        Me.cmbWetConc = New System.Windows.Forms.ComboBox()
        Me.lblWetConc = New System.Windows.Forms.Label()
        Me.cmbPansFixed = New System.Windows.Forms.ComboBox()
        Me.lblPansFixed = New System.Windows.Forms.Label()
        Me.cmbHPPlusExtra = New System.Windows.Forms.ComboBox()
        Me.lblHPPlusExtra = New System.Windows.Forms.Label()
        Me._txtMaxDef_10 = New System.Windows.Forms.TextBox()
        Me._txtMaxDef_9 = New System.Windows.Forms.TextBox()
        Me._txtMaxDef_8 = New System.Windows.Forms.TextBox()
        Me._txtMaxDef_7 = New System.Windows.Forms.TextBox()
        Me._txtMaxDef_6 = New System.Windows.Forms.TextBox()
        Me._txtMaxDef_5 = New System.Windows.Forms.TextBox()
        Me._txtMaxDef_4 = New System.Windows.Forms.TextBox()
        Me._txtMaxDef_3 = New System.Windows.Forms.TextBox()
        Me._txtMaxDef_2 = New System.Windows.Forms.TextBox()
        Me._txtMaxDef_1 = New System.Windows.Forms.TextBox()
        Me.frmPropType = New System.Windows.Forms.GroupBox()
        Me.cmbFrameWidth = New System.Windows.Forms.ComboBox()
        Me.lblFrameWidth = New System.Windows.Forms.Label()
        Me.cmbPropSpacing = New System.Windows.Forms.ComboBox()
        Me.lblPropSpacing = New System.Windows.Forms.Label()
        Me.cmbBearerWidth = New System.Windows.Forms.ComboBox()
        Me.lblBearerWidth = New System.Windows.Forms.Label()
        Me.cmbPropType = New System.Windows.Forms.ComboBox()
        Me.lblPropType = New System.Windows.Forms.Label()
        Me.frmAnalysisOption = New System.Windows.Forms.GroupBox()
        Me._optAnalysis_1 = New System.Windows.Forms.RadioButton()
        Me._optAnalysis_2 = New System.Windows.Forms.RadioButton()
        Me._txtStackdMat_10 = New System.Windows.Forms.TextBox()
        Me._txtStackdMat_9 = New System.Windows.Forms.TextBox()
        Me._txtStackdMat_8 = New System.Windows.Forms.TextBox()
        Me._txtStackdMat_7 = New System.Windows.Forms.TextBox()
        Me._txtStackdMat_6 = New System.Windows.Forms.TextBox()
        Me._txtStackdMat_5 = New System.Windows.Forms.TextBox()
        Me._txtStackdMat_4 = New System.Windows.Forms.TextBox()
        Me._txtStackdMat_3 = New System.Windows.Forms.TextBox()
        Me._txtStackdMat_2 = New System.Windows.Forms.TextBox()
        Me._txtReoAllow_10 = New System.Windows.Forms.TextBox()
        Me._txtReoAllow_9 = New System.Windows.Forms.TextBox()
        Me._txtReoAllow_8 = New System.Windows.Forms.TextBox()
        Me._txtReoAllow_7 = New System.Windows.Forms.TextBox()
        Me._txtReoAllow_6 = New System.Windows.Forms.TextBox()
        Me._txtReoAllow_5 = New System.Windows.Forms.TextBox()
        Me._txtReoAllow_4 = New System.Windows.Forms.TextBox()
        Me._txtReoAllow_3 = New System.Windows.Forms.TextBox()
        Me._txtReoAllow_2 = New System.Windows.Forms.TextBox()
        Me._txtConcDens_10 = New System.Windows.Forms.TextBox()
        Me._txtConcDens_9 = New System.Windows.Forms.TextBox()
        Me._txtConcDens_8 = New System.Windows.Forms.TextBox()
        Me._txtConcDens_7 = New System.Windows.Forms.TextBox()
        Me._txtConcDens_6 = New System.Windows.Forms.TextBox()
        Me._txtConcDens_5 = New System.Windows.Forms.TextBox()
        Me._txtConcDens_4 = New System.Windows.Forms.TextBox()
        Me._txtConcDens_3 = New System.Windows.Forms.TextBox()
        Me._txtConcDens_2 = New System.Windows.Forms.TextBox()
        Me._txtStackdMat_1 = New System.Windows.Forms.TextBox()
        Me._txtReoAllow_1 = New System.Windows.Forms.TextBox()
        Me._txtConcDens_1 = New System.Windows.Forms.TextBox()
        Me._txtFmwkDefLimit_10 = New System.Windows.Forms.TextBox()
        Me._txtFmwkDefLimit_9 = New System.Windows.Forms.TextBox()
        Me._txtFmwkDefLimit_8 = New System.Windows.Forms.TextBox()
        Me._txtFmwkDefLimit_7 = New System.Windows.Forms.TextBox()
        Me._txtFmwkDefLimit_6 = New System.Windows.Forms.TextBox()
        Me._txtFmwkDefLimit_5 = New System.Windows.Forms.TextBox()
        Me._txtFmwkDefLimit_4 = New System.Windows.Forms.TextBox()
        Me._txtFmwkDefLimit_3 = New System.Windows.Forms.TextBox()
        Me._txtFmwkDefLimit_2 = New System.Windows.Forms.TextBox()
        Me._txtFmwkDefLimit_1 = New System.Windows.Forms.TextBox()
        Me.lblMaxDef = New System.Windows.Forms.Label()
        Me.lblStackdMat = New System.Windows.Forms.Label()
        Me.lblReoAllow = New System.Windows.Forms.Label()
        Me.lblConcDens = New System.Windows.Forms.Label()
        Me.lblFmwkDefLimit = New System.Windows.Forms.Label()
        Me.lblPondedConc = New System.Windows.Forms.Label()
        Me.cmbPondedConc = New System.Windows.Forms.ComboBox()
        Me.lblStackedMaterial = New System.Windows.Forms.Label()
        Me.cmbStackdMat = New System.Windows.Forms.ComboBox()
        Me.lblAddProps = New System.Windows.Forms.Label()
        Me.cmbAddProp = New System.Windows.Forms.ComboBox()
        Me.CompositeInput = New System.Windows.Forms.Button()
        Me.BacktoSpans = New System.Windows.Forms.Button()
        Me.FmwkCalc = New System.Windows.Forms.Button()
        Me.cmdPrintForm = New System.Windows.Forms.Button()
        Me.cmdCapture = New System.Windows.Forms.Button()
        Me.Picture1 = New System.Windows.Forms.PictureBox()
        Me.PictLogo = New System.Windows.Forms.PictureBox()
        Me.lblPropInfo = New System.Windows.Forms.Label()
        Me._LblSpanNo_10 = New System.Windows.Forms.Label()
        Me._LblSpanNo_9 = New System.Windows.Forms.Label()
        Me._LblSpanNo_8 = New System.Windows.Forms.Label()
        Me._LblSpanNo_7 = New System.Windows.Forms.Label()
        Me._LblSpanNo_6 = New System.Windows.Forms.Label()
        Me._LblSpanNo_5 = New System.Windows.Forms.Label()
        Me._LblSpanNo_4 = New System.Windows.Forms.Label()
        Me._LblSpanNo_3 = New System.Windows.Forms.Label()
        Me._LblSpanNo_2 = New System.Windows.Forms.Label()
        Me._LblSpanNo_1 = New System.Windows.Forms.Label()
        Me._LblSpanNo_0 = New System.Windows.Forms.Label()
        Me.lblDefInfo = New System.Windows.Forms.Label()
        Me.lblProjectName = New System.Windows.Forms.Label()
        Me.lblProject = New System.Windows.Forms.Label()
        Me.lblLoadInfo = New System.Windows.Forms.Label()
        Me._lblSlabDepth_10 = New System.Windows.Forms.Label()
        Me._lblSlabDepth_9 = New System.Windows.Forms.Label()
        Me._lblSlabDepth_8 = New System.Windows.Forms.Label()
        Me._lblSlabDepth_7 = New System.Windows.Forms.Label()
        Me._lblSlabDepth_6 = New System.Windows.Forms.Label()
        Me._lblSlabDepth_5 = New System.Windows.Forms.Label()
        Me._lblSlabDepth_4 = New System.Windows.Forms.Label()
        Me._lblSlabDepth_3 = New System.Windows.Forms.Label()
        Me._lblSlabDepth_2 = New System.Windows.Forms.Label()
        Me._lblSlabDepth_1 = New System.Windows.Forms.Label()
        Me._lblSpanLength_10 = New System.Windows.Forms.Label()
        Me._lblSpanLength_9 = New System.Windows.Forms.Label()
        Me._lblSpanLength_8 = New System.Windows.Forms.Label()
        Me._lblSpanLength_7 = New System.Windows.Forms.Label()
        Me._lblSpanLength_6 = New System.Windows.Forms.Label()
        Me._lblSpanLength_5 = New System.Windows.Forms.Label()
        Me._lblSpanLength_4 = New System.Windows.Forms.Label()
        Me._lblSpanLength_3 = New System.Windows.Forms.Label()
        Me._lblSpanLength_2 = New System.Windows.Forms.Label()
        Me._lblSpanLength_1 = New System.Windows.Forms.Label()
        Me._lblSlabDepth_0 = New System.Windows.Forms.Label()
        Me._lblSpanLength_0 = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.toolPrint = New System.Windows.Forms.ToolStripButton()
        Me.ToolHelpFmwk = New System.Windows.Forms.ToolStripButton()
        Me.StatusLabel = New System.Windows.Forms.Label()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.StatusLabelFmwk = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.FrmHPPlusExtra.SuspendLayout()
        Me.frmPropType.SuspendLayout()
        Me.frmAnalysisOption.SuspendLayout()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'FrmHPPlusExtra
        '
        Me.FrmHPPlusExtra.BackColor = System.Drawing.Color.Transparent
        Me.FrmHPPlusExtra.Controls.Add(Me.cmbWetConc)
        Me.FrmHPPlusExtra.Controls.Add(Me.lblWetConc)
        Me.FrmHPPlusExtra.Controls.Add(Me.cmbPansFixed)
        Me.FrmHPPlusExtra.Controls.Add(Me.lblPansFixed)
        Me.FrmHPPlusExtra.Controls.Add(Me.cmbHPPlusExtra)
        Me.FrmHPPlusExtra.Controls.Add(Me.lblHPPlusExtra)
        Me.FrmHPPlusExtra.ForeColor = System.Drawing.Color.Black
        Me.FrmHPPlusExtra.Location = New System.Drawing.Point(7, 456)
        Me.FrmHPPlusExtra.Name = "FrmHPPlusExtra"
        Me.FrmHPPlusExtra.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrmHPPlusExtra.Size = New System.Drawing.Size(658, 59)
        Me.FrmHPPlusExtra.TabIndex = 131
        Me.FrmHPPlusExtra.TabStop = False
        Me.ToolTip1.SetToolTip(Me.FrmHPPlusExtra, "Where the decking has been terminated at an internal support, semi-continuous beh" & _
        "aviour can be obtained by adding a short piece of HPPlus across discontinuity.")
        '
        'cmbWetConc
        '
        Me.cmbWetConc.BackColor = System.Drawing.Color.White
        Me.cmbWetConc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbWetConc.FormattingEnabled = True
        Me.cmbWetConc.Items.AddRange(New Object() {"Yes", "No"})
        Me.cmbWetConc.Location = New System.Drawing.Point(342, 19)
        Me.cmbWetConc.Name = "cmbWetConc"
        Me.cmbWetConc.Size = New System.Drawing.Size(66, 22)
        Me.cmbWetConc.TabIndex = 180
        Me.ToolTip1.SetToolTip(Me.cmbWetConc, "The decking can be designed based on additional capacity obtained from wet concre" & _
        "te test results.")
        '
        'lblWetConc
        '
        Me.lblWetConc.Location = New System.Drawing.Point(206, 18)
        Me.lblWetConc.Name = "lblWetConc"
        Me.lblWetConc.Size = New System.Drawing.Size(143, 38)
        Me.lblWetConc.TabIndex = 179
        Me.lblWetConc.Text = "Find spans based on wet concrete test results?"
        Me.ToolTip1.SetToolTip(Me.lblWetConc, "The decking can be designed based on additional capacity obtained from wet concre" & _
        "te test results.")
        '
        'cmbPansFixed
        '
        Me.cmbPansFixed.BackColor = System.Drawing.Color.White
        Me.cmbPansFixed.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPansFixed.FormattingEnabled = True
        Me.cmbPansFixed.Items.AddRange(New Object() {"Yes", "No"})
        Me.cmbPansFixed.Location = New System.Drawing.Point(131, 19)
        Me.cmbPansFixed.Name = "cmbPansFixed"
        Me.cmbPansFixed.Size = New System.Drawing.Size(66, 22)
        Me.cmbPansFixed.TabIndex = 178
        Me.ToolTip1.SetToolTip(Me.cmbPansFixed, "Choose this option depending on whether a stud, pin or screw is used to fix each " & _
        "pan of the deck to the support below.")
        '
        'lblPansFixed
        '
        Me.lblPansFixed.Location = New System.Drawing.Point(4, 18)
        Me.lblPansFixed.Name = "lblPansFixed"
        Me.lblPansFixed.Size = New System.Drawing.Size(127, 38)
        Me.lblPansFixed.TabIndex = 177
        Me.lblPansFixed.Text = "Is every pan of decking fixed to steel supports?"
        Me.ToolTip1.SetToolTip(Me.lblPansFixed, "Choose this option depending on whether a stud, pin or screw is used to fix each " & _
        "pan of the deck to the support below.")
        '
        'cmbHPPlusExtra
        '
        Me.cmbHPPlusExtra.BackColor = System.Drawing.Color.White
        Me.cmbHPPlusExtra.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHPPlusExtra.FormattingEnabled = True
        Me.cmbHPPlusExtra.Items.AddRange(New Object() {"Yes", "No"})
        Me.cmbHPPlusExtra.Location = New System.Drawing.Point(561, 19)
        Me.cmbHPPlusExtra.Name = "cmbHPPlusExtra"
        Me.cmbHPPlusExtra.Size = New System.Drawing.Size(66, 22)
        Me.cmbHPPlusExtra.TabIndex = 176
        Me.ToolTip1.SetToolTip(Me.cmbHPPlusExtra, "Where the decking has been terminated at an internal support, semi-continuous beh" & _
        "aviour can be obtained by adding a short piece of HPPlus across discontinuity.")
        '
        'lblHPPlusExtra
        '
        Me.lblHPPlusExtra.Location = New System.Drawing.Point(427, 18)
        Me.lblHPPlusExtra.Name = "lblHPPlusExtra"
        Me.lblHPPlusExtra.Size = New System.Drawing.Size(128, 35)
        Me.lblHPPlusExtra.TabIndex = 175
        Me.lblHPPlusExtra.Text = "Semi-continuity with HPPlus at internal ends?"
        Me.ToolTip1.SetToolTip(Me.lblHPPlusExtra, "Where the decking has been terminated at an internal support, semi-continuous beh" & _
        "aviour can be obtained by adding a short piece of HPPlus across discontinuity.")
        '
        '_txtMaxDef_10
        '
        Me._txtMaxDef_10.AcceptsReturn = True
        Me._txtMaxDef_10.BackColor = System.Drawing.Color.White
        Me._txtMaxDef_10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMaxDef_10.ForeColor = System.Drawing.Color.Black
        Me._txtMaxDef_10.Location = New System.Drawing.Point(706, 216)
        Me._txtMaxDef_10.MaxLength = 0
        Me._txtMaxDef_10.Multiline = True
        Me._txtMaxDef_10.Name = "_txtMaxDef_10"
        Me._txtMaxDef_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMaxDef_10.Size = New System.Drawing.Size(57, 19)
        Me._txtMaxDef_10.TabIndex = 121
        Me._txtMaxDef_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMaxDef_10, "Enter a maximum value for rib deflection, for example 30mm")
        Me._txtMaxDef_10.Visible = False
        '
        '_txtMaxDef_9
        '
        Me._txtMaxDef_9.AcceptsReturn = True
        Me._txtMaxDef_9.BackColor = System.Drawing.Color.White
        Me._txtMaxDef_9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMaxDef_9.ForeColor = System.Drawing.Color.Black
        Me._txtMaxDef_9.Location = New System.Drawing.Point(650, 216)
        Me._txtMaxDef_9.MaxLength = 0
        Me._txtMaxDef_9.Multiline = True
        Me._txtMaxDef_9.Name = "_txtMaxDef_9"
        Me._txtMaxDef_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMaxDef_9.Size = New System.Drawing.Size(57, 19)
        Me._txtMaxDef_9.TabIndex = 120
        Me._txtMaxDef_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMaxDef_9, "Enter a maximum value for rib deflection, for example 30mm")
        Me._txtMaxDef_9.Visible = False
        '
        '_txtMaxDef_8
        '
        Me._txtMaxDef_8.AcceptsReturn = True
        Me._txtMaxDef_8.BackColor = System.Drawing.Color.White
        Me._txtMaxDef_8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMaxDef_8.ForeColor = System.Drawing.Color.Black
        Me._txtMaxDef_8.Location = New System.Drawing.Point(594, 216)
        Me._txtMaxDef_8.MaxLength = 0
        Me._txtMaxDef_8.Multiline = True
        Me._txtMaxDef_8.Name = "_txtMaxDef_8"
        Me._txtMaxDef_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMaxDef_8.Size = New System.Drawing.Size(57, 19)
        Me._txtMaxDef_8.TabIndex = 119
        Me._txtMaxDef_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMaxDef_8, "Enter a maximum value for rib deflection, for example 30mm")
        Me._txtMaxDef_8.Visible = False
        '
        '_txtMaxDef_7
        '
        Me._txtMaxDef_7.AcceptsReturn = True
        Me._txtMaxDef_7.BackColor = System.Drawing.Color.White
        Me._txtMaxDef_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMaxDef_7.ForeColor = System.Drawing.Color.Black
        Me._txtMaxDef_7.Location = New System.Drawing.Point(538, 216)
        Me._txtMaxDef_7.MaxLength = 0
        Me._txtMaxDef_7.Multiline = True
        Me._txtMaxDef_7.Name = "_txtMaxDef_7"
        Me._txtMaxDef_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMaxDef_7.Size = New System.Drawing.Size(57, 19)
        Me._txtMaxDef_7.TabIndex = 118
        Me._txtMaxDef_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMaxDef_7, "Enter a maximum value for rib deflection, for example 30mm")
        Me._txtMaxDef_7.Visible = False
        '
        '_txtMaxDef_6
        '
        Me._txtMaxDef_6.AcceptsReturn = True
        Me._txtMaxDef_6.BackColor = System.Drawing.Color.White
        Me._txtMaxDef_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMaxDef_6.ForeColor = System.Drawing.Color.Black
        Me._txtMaxDef_6.Location = New System.Drawing.Point(482, 216)
        Me._txtMaxDef_6.MaxLength = 0
        Me._txtMaxDef_6.Multiline = True
        Me._txtMaxDef_6.Name = "_txtMaxDef_6"
        Me._txtMaxDef_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMaxDef_6.Size = New System.Drawing.Size(57, 19)
        Me._txtMaxDef_6.TabIndex = 117
        Me._txtMaxDef_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMaxDef_6, "Enter a maximum value for rib deflection, for example 30mm")
        Me._txtMaxDef_6.Visible = False
        '
        '_txtMaxDef_5
        '
        Me._txtMaxDef_5.AcceptsReturn = True
        Me._txtMaxDef_5.BackColor = System.Drawing.Color.White
        Me._txtMaxDef_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMaxDef_5.ForeColor = System.Drawing.Color.Black
        Me._txtMaxDef_5.Location = New System.Drawing.Point(426, 216)
        Me._txtMaxDef_5.MaxLength = 0
        Me._txtMaxDef_5.Multiline = True
        Me._txtMaxDef_5.Name = "_txtMaxDef_5"
        Me._txtMaxDef_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMaxDef_5.Size = New System.Drawing.Size(57, 19)
        Me._txtMaxDef_5.TabIndex = 116
        Me._txtMaxDef_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMaxDef_5, "Enter a maximum value for rib deflection, for example 30mm")
        Me._txtMaxDef_5.Visible = False
        '
        '_txtMaxDef_4
        '
        Me._txtMaxDef_4.AcceptsReturn = True
        Me._txtMaxDef_4.BackColor = System.Drawing.Color.White
        Me._txtMaxDef_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMaxDef_4.ForeColor = System.Drawing.Color.Black
        Me._txtMaxDef_4.Location = New System.Drawing.Point(370, 216)
        Me._txtMaxDef_4.MaxLength = 0
        Me._txtMaxDef_4.Multiline = True
        Me._txtMaxDef_4.Name = "_txtMaxDef_4"
        Me._txtMaxDef_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMaxDef_4.Size = New System.Drawing.Size(57, 19)
        Me._txtMaxDef_4.TabIndex = 115
        Me._txtMaxDef_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMaxDef_4, "Enter a maximum value for rib deflection, for example 30mm")
        Me._txtMaxDef_4.Visible = False
        '
        '_txtMaxDef_3
        '
        Me._txtMaxDef_3.AcceptsReturn = True
        Me._txtMaxDef_3.BackColor = System.Drawing.Color.White
        Me._txtMaxDef_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMaxDef_3.ForeColor = System.Drawing.Color.Black
        Me._txtMaxDef_3.Location = New System.Drawing.Point(314, 216)
        Me._txtMaxDef_3.MaxLength = 0
        Me._txtMaxDef_3.Multiline = True
        Me._txtMaxDef_3.Name = "_txtMaxDef_3"
        Me._txtMaxDef_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMaxDef_3.Size = New System.Drawing.Size(57, 19)
        Me._txtMaxDef_3.TabIndex = 114
        Me._txtMaxDef_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMaxDef_3, "Enter a maximum value for rib deflection, for example 30mm")
        Me._txtMaxDef_3.Visible = False
        '
        '_txtMaxDef_2
        '
        Me._txtMaxDef_2.AcceptsReturn = True
        Me._txtMaxDef_2.BackColor = System.Drawing.Color.White
        Me._txtMaxDef_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMaxDef_2.ForeColor = System.Drawing.Color.Black
        Me._txtMaxDef_2.Location = New System.Drawing.Point(258, 216)
        Me._txtMaxDef_2.MaxLength = 0
        Me._txtMaxDef_2.Multiline = True
        Me._txtMaxDef_2.Name = "_txtMaxDef_2"
        Me._txtMaxDef_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMaxDef_2.Size = New System.Drawing.Size(57, 19)
        Me._txtMaxDef_2.TabIndex = 113
        Me._txtMaxDef_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMaxDef_2, "Enter a maximum value for rib deflection, for example 30mm")
        Me._txtMaxDef_2.Visible = False
        '
        '_txtMaxDef_1
        '
        Me._txtMaxDef_1.AcceptsReturn = True
        Me._txtMaxDef_1.BackColor = System.Drawing.Color.White
        Me._txtMaxDef_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMaxDef_1.ForeColor = System.Drawing.Color.Black
        Me._txtMaxDef_1.Location = New System.Drawing.Point(202, 216)
        Me._txtMaxDef_1.MaxLength = 0
        Me._txtMaxDef_1.Multiline = True
        Me._txtMaxDef_1.Name = "_txtMaxDef_1"
        Me._txtMaxDef_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMaxDef_1.Size = New System.Drawing.Size(57, 19)
        Me._txtMaxDef_1.TabIndex = 112
        Me._txtMaxDef_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMaxDef_1, "Enter a maximum value for rib deflection, for example 30mm")
        '
        'frmPropType
        '
        Me.frmPropType.BackColor = System.Drawing.Color.Transparent
        Me.frmPropType.Controls.Add(Me.cmbFrameWidth)
        Me.frmPropType.Controls.Add(Me.lblFrameWidth)
        Me.frmPropType.Controls.Add(Me.cmbPropSpacing)
        Me.frmPropType.Controls.Add(Me.lblPropSpacing)
        Me.frmPropType.Controls.Add(Me.cmbBearerWidth)
        Me.frmPropType.Controls.Add(Me.lblBearerWidth)
        Me.frmPropType.Controls.Add(Me.cmbPropType)
        Me.frmPropType.Controls.Add(Me.lblPropType)
        Me.frmPropType.ForeColor = System.Drawing.Color.Black
        Me.frmPropType.Location = New System.Drawing.Point(176, 393)
        Me.frmPropType.Name = "frmPropType"
        Me.frmPropType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frmPropType.Size = New System.Drawing.Size(604, 60)
        Me.frmPropType.TabIndex = 97
        Me.frmPropType.TabStop = False
        Me.ToolTip1.SetToolTip(Me.frmPropType, "You can choose to use either individual props or propping frames of standard widt" & _
        "h.")
        '
        'cmbFrameWidth
        '
        Me.cmbFrameWidth.BackColor = System.Drawing.Color.White
        Me.cmbFrameWidth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFrameWidth.FormattingEnabled = True
        Me.cmbFrameWidth.Items.AddRange(New Object() {"1200", "1500", "1800", "2400", "2/1200", "2/1500"})
        Me.cmbFrameWidth.Location = New System.Drawing.Point(532, 23)
        Me.cmbFrameWidth.Name = "cmbFrameWidth"
        Me.cmbFrameWidth.Size = New System.Drawing.Size(60, 22)
        Me.cmbFrameWidth.TabIndex = 177
        Me.ToolTip1.SetToolTip(Me.cmbFrameWidth, "Choose the width of the frame")
        '
        'lblFrameWidth
        '
        Me.lblFrameWidth.Location = New System.Drawing.Point(464, 23)
        Me.lblFrameWidth.Name = "lblFrameWidth"
        Me.lblFrameWidth.Size = New System.Drawing.Size(62, 39)
        Me.lblFrameWidth.TabIndex = 176
        Me.lblFrameWidth.Text = "Frame width (mm)"
        Me.ToolTip1.SetToolTip(Me.lblFrameWidth, "Choose the width of the frame")
        '
        'cmbPropSpacing
        '
        Me.cmbPropSpacing.BackColor = System.Drawing.Color.White
        Me.cmbPropSpacing.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPropSpacing.FormattingEnabled = True
        Me.cmbPropSpacing.Items.AddRange(New Object() {"Equal", "Internal spans 20% longer"})
        Me.cmbPropSpacing.Location = New System.Drawing.Point(304, 23)
        Me.cmbPropSpacing.Name = "cmbPropSpacing"
        Me.cmbPropSpacing.Size = New System.Drawing.Size(154, 22)
        Me.cmbPropSpacing.TabIndex = 175
        Me.ToolTip1.SetToolTip(Me.cmbPropSpacing, "If you choose equal spans, props/frames will be placed centrally. If not, end spa" & _
        "ns will be chosen to be smaller.")
        '
        'lblPropSpacing
        '
        Me.lblPropSpacing.Location = New System.Drawing.Point(257, 23)
        Me.lblPropSpacing.Name = "lblPropSpacing"
        Me.lblPropSpacing.Size = New System.Drawing.Size(48, 28)
        Me.lblPropSpacing.TabIndex = 174
        Me.lblPropSpacing.Text = "Prop spacing"
        Me.ToolTip1.SetToolTip(Me.lblPropSpacing, "If you choose equal spans, props/frames will be placed centrally. If not, end spa" & _
        "ns will be chosen to be smaller.")
        '
        'cmbBearerWidth
        '
        Me.cmbBearerWidth.BackColor = System.Drawing.Color.White
        Me.cmbBearerWidth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBearerWidth.FormattingEnabled = True
        Me.cmbBearerWidth.Items.AddRange(New Object() {"50", "75", "100", "150"})
        Me.cmbBearerWidth.Location = New System.Drawing.Point(187, 23)
        Me.cmbBearerWidth.Name = "cmbBearerWidth"
        Me.cmbBearerWidth.Size = New System.Drawing.Size(61, 22)
        Me.cmbBearerWidth.TabIndex = 173
        Me.ToolTip1.SetToolTip(Me.cmbBearerWidth, "Choose the width of the bearer")
        '
        'lblBearerWidth
        '
        Me.lblBearerWidth.Location = New System.Drawing.Point(125, 23)
        Me.lblBearerWidth.Name = "lblBearerWidth"
        Me.lblBearerWidth.Size = New System.Drawing.Size(62, 36)
        Me.lblBearerWidth.TabIndex = 172
        Me.lblBearerWidth.Text = "Bearer width (mm)"
        Me.ToolTip1.SetToolTip(Me.lblBearerWidth, "Choose the width of the bearer")
        '
        'cmbPropType
        '
        Me.cmbPropType.BackColor = System.Drawing.Color.White
        Me.cmbPropType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPropType.FormattingEnabled = True
        Me.cmbPropType.Items.AddRange(New Object() {"Individual", "Single Frame", "Double Frame"})
        Me.cmbPropType.Location = New System.Drawing.Point(33, 23)
        Me.cmbPropType.Name = "cmbPropType"
        Me.cmbPropType.Size = New System.Drawing.Size(90, 22)
        Me.cmbPropType.TabIndex = 171
        Me.ToolTip1.SetToolTip(Me.cmbPropType, "Choose if the props will be individual or frames")
        '
        'lblPropType
        '
        Me.lblPropType.Location = New System.Drawing.Point(4, 23)
        Me.lblPropType.Name = "lblPropType"
        Me.lblPropType.Size = New System.Drawing.Size(38, 29)
        Me.lblPropType.TabIndex = 170
        Me.lblPropType.Text = "Prop type"
        Me.ToolTip1.SetToolTip(Me.lblPropType, "Choose if the props will be individual or frames" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        '
        'frmAnalysisOption
        '
        Me.frmAnalysisOption.BackColor = System.Drawing.Color.Transparent
        Me.frmAnalysisOption.Controls.Add(Me._optAnalysis_1)
        Me.frmAnalysisOption.Controls.Add(Me._optAnalysis_2)
        Me.frmAnalysisOption.ForeColor = System.Drawing.Color.Black
        Me.frmAnalysisOption.Location = New System.Drawing.Point(319, 350)
        Me.frmAnalysisOption.Name = "frmAnalysisOption"
        Me.frmAnalysisOption.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frmAnalysisOption.Size = New System.Drawing.Size(467, 42)
        Me.frmAnalysisOption.TabIndex = 80
        Me.frmAnalysisOption.TabStop = False
        Me.frmAnalysisOption.Text = "Choose the analysis option required"
        Me.ToolTip1.SetToolTip(Me.frmAnalysisOption, "If you choose yes, the analysis will automatically be redone for the new span con" & _
        "figuration when props are added.")
        Me.frmAnalysisOption.Visible = False
        '
        '_optAnalysis_1
        '
        Me._optAnalysis_1.BackColor = System.Drawing.Color.Transparent
        Me._optAnalysis_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optAnalysis_1.ForeColor = System.Drawing.Color.Black
        Me._optAnalysis_1.Location = New System.Drawing.Point(17, 12)
        Me._optAnalysis_1.Name = "_optAnalysis_1"
        Me._optAnalysis_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optAnalysis_1.Size = New System.Drawing.Size(173, 25)
        Me._optAnalysis_1.TabIndex = 82
        Me._optAnalysis_1.TabStop = True
        Me._optAnalysis_1.Text = "Accurate analysis for live load"
        Me.ToolTip1.SetToolTip(Me._optAnalysis_1, "Analysis will be redone and props introduced until a satisfactory solution is obt" & _
        "ained.")
        Me._optAnalysis_1.UseVisualStyleBackColor = False
        '
        '_optAnalysis_2
        '
        Me._optAnalysis_2.BackColor = System.Drawing.Color.Transparent
        Me._optAnalysis_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._optAnalysis_2.ForeColor = System.Drawing.Color.Black
        Me._optAnalysis_2.Location = New System.Drawing.Point(193, 13)
        Me._optAnalysis_2.Name = "_optAnalysis_2"
        Me._optAnalysis_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optAnalysis_2.Size = New System.Drawing.Size(271, 21)
        Me._optAnalysis_2.TabIndex = 81
        Me._optAnalysis_2.TabStop = True
        Me._optAnalysis_2.Text = "Simplified analysis for live load based on BS5950:4"
        Me.ToolTip1.SetToolTip(Me._optAnalysis_2, "Props will not be added and analysis not redone. This option allows you to determ" & _
        "ine what the critical mode of failure is.")
        Me._optAnalysis_2.UseVisualStyleBackColor = False
        '
        '_txtStackdMat_10
        '
        Me._txtStackdMat_10.AcceptsReturn = True
        Me._txtStackdMat_10.BackColor = System.Drawing.Color.White
        Me._txtStackdMat_10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtStackdMat_10.ForeColor = System.Drawing.Color.Black
        Me._txtStackdMat_10.Location = New System.Drawing.Point(704, 318)
        Me._txtStackdMat_10.MaxLength = 0
        Me._txtStackdMat_10.Multiline = True
        Me._txtStackdMat_10.Name = "_txtStackdMat_10"
        Me._txtStackdMat_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtStackdMat_10.Size = New System.Drawing.Size(57, 19)
        Me._txtStackdMat_10.TabIndex = 43
        Me._txtStackdMat_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtStackdMat_10, "If materials will be stacked on the decking before concrete pour, input the maximu" & _
        "m load in kPa. A value of 0 can be used if materials will not be stacked.")
        Me._txtStackdMat_10.Visible = False
        '
        '_txtStackdMat_9
        '
        Me._txtStackdMat_9.AcceptsReturn = True
        Me._txtStackdMat_9.BackColor = System.Drawing.Color.White
        Me._txtStackdMat_9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtStackdMat_9.ForeColor = System.Drawing.Color.Black
        Me._txtStackdMat_9.Location = New System.Drawing.Point(648, 318)
        Me._txtStackdMat_9.MaxLength = 0
        Me._txtStackdMat_9.Multiline = True
        Me._txtStackdMat_9.Name = "_txtStackdMat_9"
        Me._txtStackdMat_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtStackdMat_9.Size = New System.Drawing.Size(57, 19)
        Me._txtStackdMat_9.TabIndex = 42
        Me._txtStackdMat_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtStackdMat_9, "If materials will be stacked on the decking before concrete pour, input the maximu" & _
        "m load in kPa. A value of 0 can be used if materials will not be stacked.")
        Me._txtStackdMat_9.Visible = False
        '
        '_txtStackdMat_8
        '
        Me._txtStackdMat_8.AcceptsReturn = True
        Me._txtStackdMat_8.BackColor = System.Drawing.Color.White
        Me._txtStackdMat_8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtStackdMat_8.ForeColor = System.Drawing.Color.Black
        Me._txtStackdMat_8.Location = New System.Drawing.Point(592, 318)
        Me._txtStackdMat_8.MaxLength = 0
        Me._txtStackdMat_8.Multiline = True
        Me._txtStackdMat_8.Name = "_txtStackdMat_8"
        Me._txtStackdMat_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtStackdMat_8.Size = New System.Drawing.Size(57, 19)
        Me._txtStackdMat_8.TabIndex = 41
        Me._txtStackdMat_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtStackdMat_8, "If materials will be stacked on the decking before concrete pour, input the maximu" & _
        "m load in kPa. A value of 0 can be used if materials will not be stacked.")
        Me._txtStackdMat_8.Visible = False
        '
        '_txtStackdMat_7
        '
        Me._txtStackdMat_7.AcceptsReturn = True
        Me._txtStackdMat_7.BackColor = System.Drawing.Color.White
        Me._txtStackdMat_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtStackdMat_7.ForeColor = System.Drawing.Color.Black
        Me._txtStackdMat_7.Location = New System.Drawing.Point(536, 318)
        Me._txtStackdMat_7.MaxLength = 0
        Me._txtStackdMat_7.Multiline = True
        Me._txtStackdMat_7.Name = "_txtStackdMat_7"
        Me._txtStackdMat_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtStackdMat_7.Size = New System.Drawing.Size(57, 19)
        Me._txtStackdMat_7.TabIndex = 40
        Me._txtStackdMat_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtStackdMat_7, "If materials will be stacked on the decking before concrete pour, input the maximu" & _
        "m load in kPa. A value of 0 can be used if materials will not be stacked.")
        Me._txtStackdMat_7.Visible = False
        '
        '_txtStackdMat_6
        '
        Me._txtStackdMat_6.AcceptsReturn = True
        Me._txtStackdMat_6.BackColor = System.Drawing.Color.White
        Me._txtStackdMat_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtStackdMat_6.ForeColor = System.Drawing.Color.Black
        Me._txtStackdMat_6.Location = New System.Drawing.Point(480, 318)
        Me._txtStackdMat_6.MaxLength = 0
        Me._txtStackdMat_6.Multiline = True
        Me._txtStackdMat_6.Name = "_txtStackdMat_6"
        Me._txtStackdMat_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtStackdMat_6.Size = New System.Drawing.Size(57, 19)
        Me._txtStackdMat_6.TabIndex = 39
        Me._txtStackdMat_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtStackdMat_6, "If materials will be stacked on the decking before concrete pour, input the maximu" & _
        "m load in kPa. A value of 0 can be used if materials will not be stacked.")
        Me._txtStackdMat_6.Visible = False
        '
        '_txtStackdMat_5
        '
        Me._txtStackdMat_5.AcceptsReturn = True
        Me._txtStackdMat_5.BackColor = System.Drawing.Color.White
        Me._txtStackdMat_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtStackdMat_5.ForeColor = System.Drawing.Color.Black
        Me._txtStackdMat_5.Location = New System.Drawing.Point(424, 318)
        Me._txtStackdMat_5.MaxLength = 0
        Me._txtStackdMat_5.Multiline = True
        Me._txtStackdMat_5.Name = "_txtStackdMat_5"
        Me._txtStackdMat_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtStackdMat_5.Size = New System.Drawing.Size(57, 19)
        Me._txtStackdMat_5.TabIndex = 38
        Me._txtStackdMat_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtStackdMat_5, "If materials will be stacked on the decking before concrete pour, input the maximu" & _
        "m load in kPa. A value of 0 can be used if materials will not be stacked.")
        Me._txtStackdMat_5.Visible = False
        '
        '_txtStackdMat_4
        '
        Me._txtStackdMat_4.AcceptsReturn = True
        Me._txtStackdMat_4.BackColor = System.Drawing.Color.White
        Me._txtStackdMat_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtStackdMat_4.ForeColor = System.Drawing.Color.Black
        Me._txtStackdMat_4.Location = New System.Drawing.Point(368, 318)
        Me._txtStackdMat_4.MaxLength = 0
        Me._txtStackdMat_4.Multiline = True
        Me._txtStackdMat_4.Name = "_txtStackdMat_4"
        Me._txtStackdMat_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtStackdMat_4.Size = New System.Drawing.Size(57, 19)
        Me._txtStackdMat_4.TabIndex = 37
        Me._txtStackdMat_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtStackdMat_4, "If materials will be stacked on the decking before concrete pour, input the maximu" & _
        "m load in kPa. A value of 0 can be used if materials will not be stacked.")
        Me._txtStackdMat_4.Visible = False
        '
        '_txtStackdMat_3
        '
        Me._txtStackdMat_3.AcceptsReturn = True
        Me._txtStackdMat_3.BackColor = System.Drawing.Color.White
        Me._txtStackdMat_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtStackdMat_3.ForeColor = System.Drawing.Color.Black
        Me._txtStackdMat_3.Location = New System.Drawing.Point(312, 318)
        Me._txtStackdMat_3.MaxLength = 0
        Me._txtStackdMat_3.Multiline = True
        Me._txtStackdMat_3.Name = "_txtStackdMat_3"
        Me._txtStackdMat_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtStackdMat_3.Size = New System.Drawing.Size(57, 19)
        Me._txtStackdMat_3.TabIndex = 36
        Me._txtStackdMat_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtStackdMat_3, "If materials will be stacked on the decking before concrete pour, input the maximu" & _
        "m load in kPa. A value of 0 can be used if materials will not be stacked.")
        Me._txtStackdMat_3.Visible = False
        '
        '_txtStackdMat_2
        '
        Me._txtStackdMat_2.AcceptsReturn = True
        Me._txtStackdMat_2.BackColor = System.Drawing.Color.White
        Me._txtStackdMat_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtStackdMat_2.ForeColor = System.Drawing.Color.Black
        Me._txtStackdMat_2.Location = New System.Drawing.Point(256, 318)
        Me._txtStackdMat_2.MaxLength = 0
        Me._txtStackdMat_2.Multiline = True
        Me._txtStackdMat_2.Name = "_txtStackdMat_2"
        Me._txtStackdMat_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtStackdMat_2.Size = New System.Drawing.Size(57, 19)
        Me._txtStackdMat_2.TabIndex = 35
        Me._txtStackdMat_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtStackdMat_2, "If materials will be stacked on the decking before concrete pour, input the maximu" & _
        "m load in kPa. A value of 0 can be used if materials will not be stacked.")
        Me._txtStackdMat_2.Visible = False
        '
        '_txtReoAllow_10
        '
        Me._txtReoAllow_10.AcceptsReturn = True
        Me._txtReoAllow_10.BackColor = System.Drawing.Color.White
        Me._txtReoAllow_10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtReoAllow_10.ForeColor = System.Drawing.Color.Black
        Me._txtReoAllow_10.Location = New System.Drawing.Point(704, 302)
        Me._txtReoAllow_10.MaxLength = 0
        Me._txtReoAllow_10.Multiline = True
        Me._txtReoAllow_10.Name = "_txtReoAllow_10"
        Me._txtReoAllow_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtReoAllow_10.Size = New System.Drawing.Size(57, 19)
        Me._txtReoAllow_10.TabIndex = 34
        Me._txtReoAllow_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtReoAllow_10, "This allows for the weight of additional reinforcement. Common values are 50 or 1" & _
        "00kg/m3")
        Me._txtReoAllow_10.Visible = False
        '
        '_txtReoAllow_9
        '
        Me._txtReoAllow_9.AcceptsReturn = True
        Me._txtReoAllow_9.BackColor = System.Drawing.Color.White
        Me._txtReoAllow_9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtReoAllow_9.ForeColor = System.Drawing.Color.Black
        Me._txtReoAllow_9.Location = New System.Drawing.Point(648, 302)
        Me._txtReoAllow_9.MaxLength = 0
        Me._txtReoAllow_9.Multiline = True
        Me._txtReoAllow_9.Name = "_txtReoAllow_9"
        Me._txtReoAllow_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtReoAllow_9.Size = New System.Drawing.Size(57, 19)
        Me._txtReoAllow_9.TabIndex = 33
        Me._txtReoAllow_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtReoAllow_9, "This allows for the weight of additional reinforcement. Common values are 50 or 1" & _
        "00kg/m3")
        Me._txtReoAllow_9.Visible = False
        '
        '_txtReoAllow_8
        '
        Me._txtReoAllow_8.AcceptsReturn = True
        Me._txtReoAllow_8.BackColor = System.Drawing.Color.White
        Me._txtReoAllow_8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtReoAllow_8.ForeColor = System.Drawing.Color.Black
        Me._txtReoAllow_8.Location = New System.Drawing.Point(592, 302)
        Me._txtReoAllow_8.MaxLength = 0
        Me._txtReoAllow_8.Multiline = True
        Me._txtReoAllow_8.Name = "_txtReoAllow_8"
        Me._txtReoAllow_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtReoAllow_8.Size = New System.Drawing.Size(57, 19)
        Me._txtReoAllow_8.TabIndex = 32
        Me._txtReoAllow_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtReoAllow_8, "This allows for the weight of additional reinforcement. Common values are 50 or 1" & _
        "00kg/m3")
        Me._txtReoAllow_8.Visible = False
        '
        '_txtReoAllow_7
        '
        Me._txtReoAllow_7.AcceptsReturn = True
        Me._txtReoAllow_7.BackColor = System.Drawing.Color.White
        Me._txtReoAllow_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtReoAllow_7.ForeColor = System.Drawing.Color.Black
        Me._txtReoAllow_7.Location = New System.Drawing.Point(536, 302)
        Me._txtReoAllow_7.MaxLength = 0
        Me._txtReoAllow_7.Multiline = True
        Me._txtReoAllow_7.Name = "_txtReoAllow_7"
        Me._txtReoAllow_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtReoAllow_7.Size = New System.Drawing.Size(57, 19)
        Me._txtReoAllow_7.TabIndex = 31
        Me._txtReoAllow_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtReoAllow_7, "This allows for the weight of additional reinforcement. Common values are 50 or 1" & _
        "00kg/m3")
        Me._txtReoAllow_7.Visible = False
        '
        '_txtReoAllow_6
        '
        Me._txtReoAllow_6.AcceptsReturn = True
        Me._txtReoAllow_6.BackColor = System.Drawing.Color.White
        Me._txtReoAllow_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtReoAllow_6.ForeColor = System.Drawing.Color.Black
        Me._txtReoAllow_6.Location = New System.Drawing.Point(480, 302)
        Me._txtReoAllow_6.MaxLength = 0
        Me._txtReoAllow_6.Multiline = True
        Me._txtReoAllow_6.Name = "_txtReoAllow_6"
        Me._txtReoAllow_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtReoAllow_6.Size = New System.Drawing.Size(57, 19)
        Me._txtReoAllow_6.TabIndex = 30
        Me._txtReoAllow_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtReoAllow_6, "This allows for the weight of additional reinforcement. Common values are 50 or 1" & _
        "00kg/m3")
        Me._txtReoAllow_6.Visible = False
        '
        '_txtReoAllow_5
        '
        Me._txtReoAllow_5.AcceptsReturn = True
        Me._txtReoAllow_5.BackColor = System.Drawing.Color.White
        Me._txtReoAllow_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtReoAllow_5.ForeColor = System.Drawing.Color.Black
        Me._txtReoAllow_5.Location = New System.Drawing.Point(424, 302)
        Me._txtReoAllow_5.MaxLength = 0
        Me._txtReoAllow_5.Multiline = True
        Me._txtReoAllow_5.Name = "_txtReoAllow_5"
        Me._txtReoAllow_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtReoAllow_5.Size = New System.Drawing.Size(57, 19)
        Me._txtReoAllow_5.TabIndex = 29
        Me._txtReoAllow_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtReoAllow_5, "This allows for the weight of additional reinforcement. Common values are 50 or 1" & _
        "00kg/m3")
        Me._txtReoAllow_5.Visible = False
        '
        '_txtReoAllow_4
        '
        Me._txtReoAllow_4.AcceptsReturn = True
        Me._txtReoAllow_4.BackColor = System.Drawing.Color.White
        Me._txtReoAllow_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtReoAllow_4.ForeColor = System.Drawing.Color.Black
        Me._txtReoAllow_4.Location = New System.Drawing.Point(368, 302)
        Me._txtReoAllow_4.MaxLength = 0
        Me._txtReoAllow_4.Multiline = True
        Me._txtReoAllow_4.Name = "_txtReoAllow_4"
        Me._txtReoAllow_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtReoAllow_4.Size = New System.Drawing.Size(57, 19)
        Me._txtReoAllow_4.TabIndex = 28
        Me._txtReoAllow_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtReoAllow_4, "This allows for the weight of additional reinforcement. Common values are 50 or 1" & _
        "00kg/m3")
        Me._txtReoAllow_4.Visible = False
        '
        '_txtReoAllow_3
        '
        Me._txtReoAllow_3.AcceptsReturn = True
        Me._txtReoAllow_3.BackColor = System.Drawing.Color.White
        Me._txtReoAllow_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtReoAllow_3.ForeColor = System.Drawing.Color.Black
        Me._txtReoAllow_3.Location = New System.Drawing.Point(312, 302)
        Me._txtReoAllow_3.MaxLength = 0
        Me._txtReoAllow_3.Multiline = True
        Me._txtReoAllow_3.Name = "_txtReoAllow_3"
        Me._txtReoAllow_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtReoAllow_3.Size = New System.Drawing.Size(57, 19)
        Me._txtReoAllow_3.TabIndex = 27
        Me._txtReoAllow_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtReoAllow_3, "This allows for the weight of additional reinforcement. Common values are 50 or 1" & _
        "00kg/m3")
        Me._txtReoAllow_3.Visible = False
        '
        '_txtReoAllow_2
        '
        Me._txtReoAllow_2.AcceptsReturn = True
        Me._txtReoAllow_2.BackColor = System.Drawing.Color.White
        Me._txtReoAllow_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtReoAllow_2.ForeColor = System.Drawing.Color.Black
        Me._txtReoAllow_2.Location = New System.Drawing.Point(256, 302)
        Me._txtReoAllow_2.MaxLength = 0
        Me._txtReoAllow_2.Multiline = True
        Me._txtReoAllow_2.Name = "_txtReoAllow_2"
        Me._txtReoAllow_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtReoAllow_2.Size = New System.Drawing.Size(57, 19)
        Me._txtReoAllow_2.TabIndex = 26
        Me._txtReoAllow_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtReoAllow_2, "This allows for the weight of additional reinforcement. Common values are 50 or 1" & _
        "00kg/m3")
        Me._txtReoAllow_2.Visible = False
        '
        '_txtConcDens_10
        '
        Me._txtConcDens_10.AcceptsReturn = True
        Me._txtConcDens_10.BackColor = System.Drawing.Color.White
        Me._txtConcDens_10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtConcDens_10.ForeColor = System.Drawing.Color.Black
        Me._txtConcDens_10.Location = New System.Drawing.Point(704, 286)
        Me._txtConcDens_10.MaxLength = 0
        Me._txtConcDens_10.Multiline = True
        Me._txtConcDens_10.Name = "_txtConcDens_10"
        Me._txtConcDens_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtConcDens_10.Size = New System.Drawing.Size(57, 19)
        Me._txtConcDens_10.TabIndex = 25
        Me._txtConcDens_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtConcDens_10, "Input a value between 1800 and 2500kg/m3 for the density of concrete.")
        Me._txtConcDens_10.Visible = False
        '
        '_txtConcDens_9
        '
        Me._txtConcDens_9.AcceptsReturn = True
        Me._txtConcDens_9.BackColor = System.Drawing.Color.White
        Me._txtConcDens_9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtConcDens_9.ForeColor = System.Drawing.Color.Black
        Me._txtConcDens_9.Location = New System.Drawing.Point(648, 286)
        Me._txtConcDens_9.MaxLength = 0
        Me._txtConcDens_9.Multiline = True
        Me._txtConcDens_9.Name = "_txtConcDens_9"
        Me._txtConcDens_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtConcDens_9.Size = New System.Drawing.Size(57, 19)
        Me._txtConcDens_9.TabIndex = 24
        Me._txtConcDens_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtConcDens_9, "Input a value between 1800 and 2500kg/m3 for the density of concrete.")
        Me._txtConcDens_9.Visible = False
        '
        '_txtConcDens_8
        '
        Me._txtConcDens_8.AcceptsReturn = True
        Me._txtConcDens_8.BackColor = System.Drawing.Color.White
        Me._txtConcDens_8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtConcDens_8.ForeColor = System.Drawing.Color.Black
        Me._txtConcDens_8.Location = New System.Drawing.Point(592, 286)
        Me._txtConcDens_8.MaxLength = 0
        Me._txtConcDens_8.Multiline = True
        Me._txtConcDens_8.Name = "_txtConcDens_8"
        Me._txtConcDens_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtConcDens_8.Size = New System.Drawing.Size(57, 19)
        Me._txtConcDens_8.TabIndex = 23
        Me._txtConcDens_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtConcDens_8, "Input a value between 1800 and 2500kg/m3 for the density of concrete.")
        Me._txtConcDens_8.Visible = False
        '
        '_txtConcDens_7
        '
        Me._txtConcDens_7.AcceptsReturn = True
        Me._txtConcDens_7.BackColor = System.Drawing.Color.White
        Me._txtConcDens_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtConcDens_7.ForeColor = System.Drawing.Color.Black
        Me._txtConcDens_7.Location = New System.Drawing.Point(536, 286)
        Me._txtConcDens_7.MaxLength = 0
        Me._txtConcDens_7.Multiline = True
        Me._txtConcDens_7.Name = "_txtConcDens_7"
        Me._txtConcDens_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtConcDens_7.Size = New System.Drawing.Size(57, 19)
        Me._txtConcDens_7.TabIndex = 22
        Me._txtConcDens_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtConcDens_7, "Input a value between 1800 and 2500kg/m3 for the density of concrete.")
        Me._txtConcDens_7.Visible = False
        '
        '_txtConcDens_6
        '
        Me._txtConcDens_6.AcceptsReturn = True
        Me._txtConcDens_6.BackColor = System.Drawing.Color.White
        Me._txtConcDens_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtConcDens_6.ForeColor = System.Drawing.Color.Black
        Me._txtConcDens_6.Location = New System.Drawing.Point(480, 286)
        Me._txtConcDens_6.MaxLength = 0
        Me._txtConcDens_6.Multiline = True
        Me._txtConcDens_6.Name = "_txtConcDens_6"
        Me._txtConcDens_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtConcDens_6.Size = New System.Drawing.Size(57, 19)
        Me._txtConcDens_6.TabIndex = 21
        Me._txtConcDens_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtConcDens_6, "Input a value between 1800 and 2500kg/m3 for the density of concrete.")
        Me._txtConcDens_6.Visible = False
        '
        '_txtConcDens_5
        '
        Me._txtConcDens_5.AcceptsReturn = True
        Me._txtConcDens_5.BackColor = System.Drawing.Color.White
        Me._txtConcDens_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtConcDens_5.ForeColor = System.Drawing.Color.Black
        Me._txtConcDens_5.Location = New System.Drawing.Point(424, 286)
        Me._txtConcDens_5.MaxLength = 0
        Me._txtConcDens_5.Multiline = True
        Me._txtConcDens_5.Name = "_txtConcDens_5"
        Me._txtConcDens_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtConcDens_5.Size = New System.Drawing.Size(57, 19)
        Me._txtConcDens_5.TabIndex = 20
        Me._txtConcDens_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtConcDens_5, "Input a value between 1800 and 2500kg/m3 for the density of concrete.")
        Me._txtConcDens_5.Visible = False
        '
        '_txtConcDens_4
        '
        Me._txtConcDens_4.AcceptsReturn = True
        Me._txtConcDens_4.BackColor = System.Drawing.Color.White
        Me._txtConcDens_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtConcDens_4.ForeColor = System.Drawing.Color.Black
        Me._txtConcDens_4.Location = New System.Drawing.Point(368, 286)
        Me._txtConcDens_4.MaxLength = 0
        Me._txtConcDens_4.Multiline = True
        Me._txtConcDens_4.Name = "_txtConcDens_4"
        Me._txtConcDens_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtConcDens_4.Size = New System.Drawing.Size(57, 19)
        Me._txtConcDens_4.TabIndex = 19
        Me._txtConcDens_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtConcDens_4, "Input a value between 1800 and 2500kg/m3 for the density of concrete.")
        Me._txtConcDens_4.Visible = False
        '
        '_txtConcDens_3
        '
        Me._txtConcDens_3.AcceptsReturn = True
        Me._txtConcDens_3.BackColor = System.Drawing.Color.White
        Me._txtConcDens_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtConcDens_3.ForeColor = System.Drawing.Color.Black
        Me._txtConcDens_3.Location = New System.Drawing.Point(312, 286)
        Me._txtConcDens_3.MaxLength = 0
        Me._txtConcDens_3.Multiline = True
        Me._txtConcDens_3.Name = "_txtConcDens_3"
        Me._txtConcDens_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtConcDens_3.Size = New System.Drawing.Size(57, 19)
        Me._txtConcDens_3.TabIndex = 18
        Me._txtConcDens_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtConcDens_3, "Input a value between 1800 and 2500kg/m3 for the density of concrete.")
        Me._txtConcDens_3.Visible = False
        '
        '_txtConcDens_2
        '
        Me._txtConcDens_2.AcceptsReturn = True
        Me._txtConcDens_2.BackColor = System.Drawing.Color.White
        Me._txtConcDens_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtConcDens_2.ForeColor = System.Drawing.Color.Black
        Me._txtConcDens_2.Location = New System.Drawing.Point(256, 286)
        Me._txtConcDens_2.MaxLength = 0
        Me._txtConcDens_2.Multiline = True
        Me._txtConcDens_2.Name = "_txtConcDens_2"
        Me._txtConcDens_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtConcDens_2.Size = New System.Drawing.Size(57, 19)
        Me._txtConcDens_2.TabIndex = 17
        Me._txtConcDens_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtConcDens_2, "Input a value between 1800 and 2500kg/m3 for the density of concrete.")
        Me._txtConcDens_2.Visible = False
        '
        '_txtStackdMat_1
        '
        Me._txtStackdMat_1.AcceptsReturn = True
        Me._txtStackdMat_1.BackColor = System.Drawing.Color.White
        Me._txtStackdMat_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtStackdMat_1.ForeColor = System.Drawing.Color.Black
        Me._txtStackdMat_1.Location = New System.Drawing.Point(200, 318)
        Me._txtStackdMat_1.MaxLength = 0
        Me._txtStackdMat_1.Multiline = True
        Me._txtStackdMat_1.Name = "_txtStackdMat_1"
        Me._txtStackdMat_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtStackdMat_1.Size = New System.Drawing.Size(57, 19)
        Me._txtStackdMat_1.TabIndex = 5
        Me._txtStackdMat_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtStackdMat_1, "If materials will be stacked on the decking before concrete pour, input the maximu" & _
        "m load in kPa. A value of 0 can be used if materials will not be stacked.")
        '
        '_txtReoAllow_1
        '
        Me._txtReoAllow_1.AcceptsReturn = True
        Me._txtReoAllow_1.BackColor = System.Drawing.Color.White
        Me._txtReoAllow_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtReoAllow_1.ForeColor = System.Drawing.Color.Black
        Me._txtReoAllow_1.Location = New System.Drawing.Point(200, 302)
        Me._txtReoAllow_1.MaxLength = 0
        Me._txtReoAllow_1.Multiline = True
        Me._txtReoAllow_1.Name = "_txtReoAllow_1"
        Me._txtReoAllow_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtReoAllow_1.Size = New System.Drawing.Size(57, 19)
        Me._txtReoAllow_1.TabIndex = 4
        Me._txtReoAllow_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtReoAllow_1, "This allows for the weight of additional reinforcement. Common values are 50 or 1" & _
        "00kg/m3")
        '
        '_txtConcDens_1
        '
        Me._txtConcDens_1.AcceptsReturn = True
        Me._txtConcDens_1.BackColor = System.Drawing.Color.White
        Me._txtConcDens_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtConcDens_1.ForeColor = System.Drawing.Color.Black
        Me._txtConcDens_1.Location = New System.Drawing.Point(200, 286)
        Me._txtConcDens_1.MaxLength = 0
        Me._txtConcDens_1.Multiline = True
        Me._txtConcDens_1.Name = "_txtConcDens_1"
        Me._txtConcDens_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtConcDens_1.Size = New System.Drawing.Size(57, 19)
        Me._txtConcDens_1.TabIndex = 3
        Me._txtConcDens_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtConcDens_1, "Input a value between 1800 and 2500kg/m3 for the density of concrete.")
        '
        '_txtFmwkDefLimit_10
        '
        Me._txtFmwkDefLimit_10.AcceptsReturn = True
        Me._txtFmwkDefLimit_10.BackColor = System.Drawing.Color.White
        Me._txtFmwkDefLimit_10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtFmwkDefLimit_10.ForeColor = System.Drawing.Color.Black
        Me._txtFmwkDefLimit_10.Location = New System.Drawing.Point(706, 199)
        Me._txtFmwkDefLimit_10.MaxLength = 0
        Me._txtFmwkDefLimit_10.Multiline = True
        Me._txtFmwkDefLimit_10.Name = "_txtFmwkDefLimit_10"
        Me._txtFmwkDefLimit_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtFmwkDefLimit_10.Size = New System.Drawing.Size(57, 19)
        Me._txtFmwkDefLimit_10.TabIndex = 16
        Me._txtFmwkDefLimit_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtFmwkDefLimit_10, "Enter a value by which the span is divided to determine a deflection limit, e.g. 1" & _
        "80 for Span/180 limit")
        Me._txtFmwkDefLimit_10.Visible = False
        '
        '_txtFmwkDefLimit_9
        '
        Me._txtFmwkDefLimit_9.AcceptsReturn = True
        Me._txtFmwkDefLimit_9.BackColor = System.Drawing.Color.White
        Me._txtFmwkDefLimit_9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtFmwkDefLimit_9.ForeColor = System.Drawing.Color.Black
        Me._txtFmwkDefLimit_9.Location = New System.Drawing.Point(650, 199)
        Me._txtFmwkDefLimit_9.MaxLength = 0
        Me._txtFmwkDefLimit_9.Multiline = True
        Me._txtFmwkDefLimit_9.Name = "_txtFmwkDefLimit_9"
        Me._txtFmwkDefLimit_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtFmwkDefLimit_9.Size = New System.Drawing.Size(57, 19)
        Me._txtFmwkDefLimit_9.TabIndex = 15
        Me._txtFmwkDefLimit_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtFmwkDefLimit_9, "Enter a value by which the span is divided to determine a deflection limit, e.g. 1" & _
        "80 for Span/180 limit")
        Me._txtFmwkDefLimit_9.Visible = False
        '
        '_txtFmwkDefLimit_8
        '
        Me._txtFmwkDefLimit_8.AcceptsReturn = True
        Me._txtFmwkDefLimit_8.BackColor = System.Drawing.Color.White
        Me._txtFmwkDefLimit_8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtFmwkDefLimit_8.ForeColor = System.Drawing.Color.Black
        Me._txtFmwkDefLimit_8.Location = New System.Drawing.Point(594, 199)
        Me._txtFmwkDefLimit_8.MaxLength = 0
        Me._txtFmwkDefLimit_8.Multiline = True
        Me._txtFmwkDefLimit_8.Name = "_txtFmwkDefLimit_8"
        Me._txtFmwkDefLimit_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtFmwkDefLimit_8.Size = New System.Drawing.Size(57, 19)
        Me._txtFmwkDefLimit_8.TabIndex = 14
        Me._txtFmwkDefLimit_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtFmwkDefLimit_8, "Enter a value by which the span is divided to determine a deflection limit, e.g. 1" & _
        "80 for Span/180 limit")
        Me._txtFmwkDefLimit_8.Visible = False
        '
        '_txtFmwkDefLimit_7
        '
        Me._txtFmwkDefLimit_7.AcceptsReturn = True
        Me._txtFmwkDefLimit_7.BackColor = System.Drawing.Color.White
        Me._txtFmwkDefLimit_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtFmwkDefLimit_7.ForeColor = System.Drawing.Color.Black
        Me._txtFmwkDefLimit_7.Location = New System.Drawing.Point(538, 199)
        Me._txtFmwkDefLimit_7.MaxLength = 0
        Me._txtFmwkDefLimit_7.Multiline = True
        Me._txtFmwkDefLimit_7.Name = "_txtFmwkDefLimit_7"
        Me._txtFmwkDefLimit_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtFmwkDefLimit_7.Size = New System.Drawing.Size(57, 19)
        Me._txtFmwkDefLimit_7.TabIndex = 13
        Me._txtFmwkDefLimit_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtFmwkDefLimit_7, "Enter a value by which the span is divided to determine a deflection limit, e.g. 1" & _
        "80 for Span/180 limit")
        Me._txtFmwkDefLimit_7.Visible = False
        '
        '_txtFmwkDefLimit_6
        '
        Me._txtFmwkDefLimit_6.AcceptsReturn = True
        Me._txtFmwkDefLimit_6.BackColor = System.Drawing.Color.White
        Me._txtFmwkDefLimit_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtFmwkDefLimit_6.ForeColor = System.Drawing.Color.Black
        Me._txtFmwkDefLimit_6.Location = New System.Drawing.Point(482, 199)
        Me._txtFmwkDefLimit_6.MaxLength = 0
        Me._txtFmwkDefLimit_6.Multiline = True
        Me._txtFmwkDefLimit_6.Name = "_txtFmwkDefLimit_6"
        Me._txtFmwkDefLimit_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtFmwkDefLimit_6.Size = New System.Drawing.Size(57, 19)
        Me._txtFmwkDefLimit_6.TabIndex = 12
        Me._txtFmwkDefLimit_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtFmwkDefLimit_6, "Enter a value by which the span is divided to determine a deflection limit, e.g. 1" & _
        "80 for Span/180 limit")
        Me._txtFmwkDefLimit_6.Visible = False
        '
        '_txtFmwkDefLimit_5
        '
        Me._txtFmwkDefLimit_5.AcceptsReturn = True
        Me._txtFmwkDefLimit_5.BackColor = System.Drawing.Color.White
        Me._txtFmwkDefLimit_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtFmwkDefLimit_5.ForeColor = System.Drawing.Color.Black
        Me._txtFmwkDefLimit_5.Location = New System.Drawing.Point(426, 199)
        Me._txtFmwkDefLimit_5.MaxLength = 0
        Me._txtFmwkDefLimit_5.Multiline = True
        Me._txtFmwkDefLimit_5.Name = "_txtFmwkDefLimit_5"
        Me._txtFmwkDefLimit_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtFmwkDefLimit_5.Size = New System.Drawing.Size(57, 19)
        Me._txtFmwkDefLimit_5.TabIndex = 11
        Me._txtFmwkDefLimit_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtFmwkDefLimit_5, "Enter a value by which the span is divided to determine a deflection limit, e.g. 1" & _
        "80 for Span/180 limit")
        Me._txtFmwkDefLimit_5.Visible = False
        '
        '_txtFmwkDefLimit_4
        '
        Me._txtFmwkDefLimit_4.AcceptsReturn = True
        Me._txtFmwkDefLimit_4.BackColor = System.Drawing.Color.White
        Me._txtFmwkDefLimit_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtFmwkDefLimit_4.ForeColor = System.Drawing.Color.Black
        Me._txtFmwkDefLimit_4.Location = New System.Drawing.Point(370, 199)
        Me._txtFmwkDefLimit_4.MaxLength = 0
        Me._txtFmwkDefLimit_4.Multiline = True
        Me._txtFmwkDefLimit_4.Name = "_txtFmwkDefLimit_4"
        Me._txtFmwkDefLimit_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtFmwkDefLimit_4.Size = New System.Drawing.Size(57, 19)
        Me._txtFmwkDefLimit_4.TabIndex = 10
        Me._txtFmwkDefLimit_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtFmwkDefLimit_4, "Enter a value by which the span is divided to determine a deflection limit, e.g. 1" & _
        "80 for Span/180 limit")
        Me._txtFmwkDefLimit_4.Visible = False
        '
        '_txtFmwkDefLimit_3
        '
        Me._txtFmwkDefLimit_3.AcceptsReturn = True
        Me._txtFmwkDefLimit_3.BackColor = System.Drawing.Color.White
        Me._txtFmwkDefLimit_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtFmwkDefLimit_3.ForeColor = System.Drawing.Color.Black
        Me._txtFmwkDefLimit_3.Location = New System.Drawing.Point(314, 199)
        Me._txtFmwkDefLimit_3.MaxLength = 0
        Me._txtFmwkDefLimit_3.Multiline = True
        Me._txtFmwkDefLimit_3.Name = "_txtFmwkDefLimit_3"
        Me._txtFmwkDefLimit_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtFmwkDefLimit_3.Size = New System.Drawing.Size(57, 19)
        Me._txtFmwkDefLimit_3.TabIndex = 9
        Me._txtFmwkDefLimit_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtFmwkDefLimit_3, "Enter a value by which the span is divided to determine a deflection limit, e.g. 1" & _
        "80 for Span/180 limit")
        Me._txtFmwkDefLimit_3.Visible = False
        '
        '_txtFmwkDefLimit_2
        '
        Me._txtFmwkDefLimit_2.AcceptsReturn = True
        Me._txtFmwkDefLimit_2.BackColor = System.Drawing.Color.White
        Me._txtFmwkDefLimit_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtFmwkDefLimit_2.ForeColor = System.Drawing.Color.Black
        Me._txtFmwkDefLimit_2.Location = New System.Drawing.Point(258, 199)
        Me._txtFmwkDefLimit_2.MaxLength = 0
        Me._txtFmwkDefLimit_2.Multiline = True
        Me._txtFmwkDefLimit_2.Name = "_txtFmwkDefLimit_2"
        Me._txtFmwkDefLimit_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtFmwkDefLimit_2.Size = New System.Drawing.Size(57, 19)
        Me._txtFmwkDefLimit_2.TabIndex = 8
        Me._txtFmwkDefLimit_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtFmwkDefLimit_2, "Enter a value by which the span is divided to determine a deflection limit, e.g. 1" & _
        "80 for Span/180 limit")
        Me._txtFmwkDefLimit_2.Visible = False
        '
        '_txtFmwkDefLimit_1
        '
        Me._txtFmwkDefLimit_1.AcceptsReturn = True
        Me._txtFmwkDefLimit_1.BackColor = System.Drawing.Color.White
        Me._txtFmwkDefLimit_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtFmwkDefLimit_1.ForeColor = System.Drawing.Color.Black
        Me._txtFmwkDefLimit_1.Location = New System.Drawing.Point(202, 199)
        Me._txtFmwkDefLimit_1.MaxLength = 0
        Me._txtFmwkDefLimit_1.Multiline = True
        Me._txtFmwkDefLimit_1.Name = "_txtFmwkDefLimit_1"
        Me._txtFmwkDefLimit_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtFmwkDefLimit_1.Size = New System.Drawing.Size(57, 19)
        Me._txtFmwkDefLimit_1.TabIndex = 2
        Me._txtFmwkDefLimit_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtFmwkDefLimit_1, "Enter a value by which the span is divided to determine a deflection limit, e.g. 1" & _
        "80 for Span/180 limit")
        '
        'lblMaxDef
        '
        Me.lblMaxDef.BackColor = System.Drawing.Color.Transparent
        Me.lblMaxDef.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMaxDef.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMaxDef.ForeColor = System.Drawing.Color.Black
        Me.lblMaxDef.Location = New System.Drawing.Point(10, 217)
        Me.lblMaxDef.Name = "lblMaxDef"
        Me.lblMaxDef.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMaxDef.Size = New System.Drawing.Size(185, 19)
        Me.lblMaxDef.TabIndex = 111
        Me.lblMaxDef.Text = "Maximum rib deflection (mm)"
        Me.ToolTip1.SetToolTip(Me.lblMaxDef, "Enter a value by which the span is divided to determine a deflection limit, e.g. 1" & _
        "80 for Span/180 limit")
        '
        'lblStackdMat
        '
        Me.lblStackdMat.BackColor = System.Drawing.Color.Transparent
        Me.lblStackdMat.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStackdMat.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStackdMat.ForeColor = System.Drawing.Color.Black
        Me.lblStackdMat.Location = New System.Drawing.Point(8, 319)
        Me.lblStackdMat.Name = "lblStackdMat"
        Me.lblStackdMat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStackdMat.Size = New System.Drawing.Size(185, 19)
        Me.lblStackdMat.TabIndex = 73
        Me.lblStackdMat.Text = "Stacked material load (kPa)"
        Me.ToolTip1.SetToolTip(Me.lblStackdMat, "If materials will be stacked on the decking before concrete pour, input the maximu" & _
        "m load in kPa. A value of 0 can be used if materials will not be stacked.")
        '
        'lblReoAllow
        '
        Me.lblReoAllow.BackColor = System.Drawing.Color.Transparent
        Me.lblReoAllow.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblReoAllow.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblReoAllow.ForeColor = System.Drawing.Color.Black
        Me.lblReoAllow.Location = New System.Drawing.Point(8, 302)
        Me.lblReoAllow.Name = "lblReoAllow"
        Me.lblReoAllow.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblReoAllow.Size = New System.Drawing.Size(185, 19)
        Me.lblReoAllow.TabIndex = 72
        Me.lblReoAllow.Text = "Allowance for reo weight (kg/m3)"
        Me.ToolTip1.SetToolTip(Me.lblReoAllow, "This allows for the weight of additional reinforcement. Common values are 50 or 1" & _
        "00kg/m3")
        '
        'lblConcDens
        '
        Me.lblConcDens.BackColor = System.Drawing.Color.Transparent
        Me.lblConcDens.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblConcDens.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblConcDens.ForeColor = System.Drawing.Color.Black
        Me.lblConcDens.Location = New System.Drawing.Point(8, 286)
        Me.lblConcDens.Name = "lblConcDens"
        Me.lblConcDens.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblConcDens.Size = New System.Drawing.Size(185, 19)
        Me.lblConcDens.TabIndex = 71
        Me.lblConcDens.Text = "Density of concrete (kg/m3)"
        Me.ToolTip1.SetToolTip(Me.lblConcDens, "Input a value between 1800 and 2500kg/m3 for the density of concrete.")
        '
        'lblFmwkDefLimit
        '
        Me.lblFmwkDefLimit.BackColor = System.Drawing.Color.Transparent
        Me.lblFmwkDefLimit.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFmwkDefLimit.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFmwkDefLimit.ForeColor = System.Drawing.Color.Black
        Me.lblFmwkDefLimit.Location = New System.Drawing.Point(10, 199)
        Me.lblFmwkDefLimit.Name = "lblFmwkDefLimit"
        Me.lblFmwkDefLimit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFmwkDefLimit.Size = New System.Drawing.Size(185, 19)
        Me.lblFmwkDefLimit.TabIndex = 69
        Me.lblFmwkDefLimit.Text = "Rib deflection limit = Span/?"
        Me.ToolTip1.SetToolTip(Me.lblFmwkDefLimit, "Enter a value by which the span is divided to determine a deflection limit, e.g. 1" & _
        "80 for Span/180 limit")
        '
        'lblPondedConc
        '
        Me.lblPondedConc.AutoSize = True
        Me.lblPondedConc.Location = New System.Drawing.Point(9, 169)
        Me.lblPondedConc.Name = "lblPondedConc"
        Me.lblPondedConc.Size = New System.Drawing.Size(195, 14)
        Me.lblPondedConc.TabIndex = 164
        Me.lblPondedConc.Text = "Deflection to include ponded concrete?"
        Me.lblPondedConc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblPondedConc, "Choose the option based on whether the weight of ponded concrete is to be include" & _
        "d in the deflection computations")
        '
        'cmbPondedConc
        '
        Me.cmbPondedConc.BackColor = System.Drawing.Color.White
        Me.cmbPondedConc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPondedConc.FormattingEnabled = True
        Me.cmbPondedConc.Items.AddRange(New Object() {"Yes", "No"})
        Me.cmbPondedConc.Location = New System.Drawing.Point(203, 166)
        Me.cmbPondedConc.Name = "cmbPondedConc"
        Me.cmbPondedConc.Size = New System.Drawing.Size(53, 22)
        Me.cmbPondedConc.TabIndex = 165
        Me.ToolTip1.SetToolTip(Me.cmbPondedConc, "Choose the option based on whether the weight of ponded concrete is to be include" & _
        "d in the deflection computations")
        '
        'lblStackedMaterial
        '
        Me.lblStackedMaterial.AutoSize = True
        Me.lblStackedMaterial.Location = New System.Drawing.Point(9, 350)
        Me.lblStackedMaterial.Name = "lblStackedMaterial"
        Me.lblStackedMaterial.Size = New System.Drawing.Size(196, 14)
        Me.lblStackedMaterial.TabIndex = 166
        Me.lblStackedMaterial.Text = "Where are the materials to be stacked?"
        Me.lblStackedMaterial.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblStackedMaterial, "Choose where the materials will be stacked.")
        '
        'cmbStackdMat
        '
        Me.cmbStackdMat.BackColor = System.Drawing.Color.White
        Me.cmbStackdMat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStackdMat.FormattingEnabled = True
        Me.cmbStackdMat.Items.AddRange(New Object() {"In the pans of the deck", "On the ribs of the deck"})
        Me.cmbStackdMat.Location = New System.Drawing.Point(207, 347)
        Me.cmbStackdMat.Name = "cmbStackdMat"
        Me.cmbStackdMat.Size = New System.Drawing.Size(213, 22)
        Me.cmbStackdMat.TabIndex = 167
        Me.ToolTip1.SetToolTip(Me.cmbStackdMat, "Choose where the materials will be stacked.")
        '
        'lblAddProps
        '
        Me.lblAddProps.Location = New System.Drawing.Point(11, 403)
        Me.lblAddProps.Name = "lblAddProps"
        Me.lblAddProps.Size = New System.Drawing.Size(115, 32)
        Me.lblAddProps.TabIndex = 168
        Me.lblAddProps.Text = "Do you want props added automatically?"
        Me.lblAddProps.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblAddProps, "Choose yes to include props automatically where needed.")
        '
        'cmbAddProp
        '
        Me.cmbAddProp.BackColor = System.Drawing.Color.White
        Me.cmbAddProp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAddProp.FormattingEnabled = True
        Me.cmbAddProp.Items.AddRange(New Object() {"Yes", "No"})
        Me.cmbAddProp.Location = New System.Drawing.Point(122, 409)
        Me.cmbAddProp.Name = "cmbAddProp"
        Me.cmbAddProp.Size = New System.Drawing.Size(42, 22)
        Me.cmbAddProp.TabIndex = 169
        Me.ToolTip1.SetToolTip(Me.cmbAddProp, "Choose yes to include props automatically where needed.")
        '
        'CompositeInput
        '
        Me.CompositeInput.BackColor = System.Drawing.Color.Gainsboro
        Me.CompositeInput.Location = New System.Drawing.Point(647, 556)
        Me.CompositeInput.Name = "CompositeInput"
        Me.CompositeInput.Size = New System.Drawing.Size(126, 22)
        Me.CompositeInput.TabIndex = 170
        Me.CompositeInput.Text = "Composite Input >>"
        Me.ToolTip1.SetToolTip(Me.CompositeInput, "Click on this button to go to the composite slab input page.")
        Me.CompositeInput.UseVisualStyleBackColor = False
        '
        'BacktoSpans
        '
        Me.BacktoSpans.BackColor = System.Drawing.Color.Gainsboro
        Me.BacktoSpans.Location = New System.Drawing.Point(8, 556)
        Me.BacktoSpans.Name = "BacktoSpans"
        Me.BacktoSpans.Size = New System.Drawing.Size(126, 22)
        Me.BacktoSpans.TabIndex = 171
        Me.BacktoSpans.Text = "<< Span Input "
        Me.ToolTip1.SetToolTip(Me.BacktoSpans, "Click on this button to return to the span input page.")
        Me.BacktoSpans.UseVisualStyleBackColor = False
        '
        'FmwkCalc
        '
        Me.FmwkCalc.BackColor = System.Drawing.Color.Cornsilk
        Me.FmwkCalc.ForeColor = System.Drawing.Color.Black
        Me.FmwkCalc.Location = New System.Drawing.Point(482, 556)
        Me.FmwkCalc.Name = "FmwkCalc"
        Me.FmwkCalc.Size = New System.Drawing.Size(145, 22)
        Me.FmwkCalc.TabIndex = 172
        Me.FmwkCalc.Text = "Formwork Calculations >>"
        Me.ToolTip1.SetToolTip(Me.FmwkCalc, "Click on this button to do calculations relating to the formwork mode and get a s" & _
        "ummary of the results.")
        Me.FmwkCalc.UseVisualStyleBackColor = False
        '
        'cmdPrintForm
        '
        Me.cmdPrintForm.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPrintForm.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPrintForm.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPrintForm.Location = New System.Drawing.Point(536, 38)
        Me.cmdPrintForm.Name = "cmdPrintForm"
        Me.cmdPrintForm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPrintForm.Size = New System.Drawing.Size(61, 22)
        Me.cmdPrintForm.TabIndex = 128
        Me.cmdPrintForm.Text = "PrintForm"
        Me.cmdPrintForm.UseVisualStyleBackColor = False
        Me.cmdPrintForm.Visible = False
        '
        'cmdCapture
        '
        Me.cmdCapture.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCapture.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCapture.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCapture.Location = New System.Drawing.Point(468, 39)
        Me.cmdCapture.Name = "cmdCapture"
        Me.cmdCapture.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCapture.Size = New System.Drawing.Size(52, 22)
        Me.cmdCapture.TabIndex = 127
        Me.cmdCapture.Text = "Capture"
        Me.cmdCapture.UseVisualStyleBackColor = False
        Me.cmdCapture.Visible = False
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.SystemColors.Control
        Me.Picture1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Picture1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(350, 35)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture1.Size = New System.Drawing.Size(62, 28)
        Me.Picture1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Picture1.TabIndex = 126
        Me.Picture1.TabStop = False
        Me.Picture1.Visible = False
        '
        'PictLogo
        '
        Me.PictLogo.BackColor = System.Drawing.Color.White
        Me.PictLogo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictLogo.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictLogo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PictLogo.Image = CType(resources.GetObject("PictLogo.Image"), System.Drawing.Image)
        Me.PictLogo.Location = New System.Drawing.Point(664, 31)
        Me.PictLogo.Name = "PictLogo"
        Me.PictLogo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PictLogo.Size = New System.Drawing.Size(95, 33)
        Me.PictLogo.TabIndex = 79
        Me.PictLogo.TabStop = False
        '
        'lblPropInfo
        '
        Me.lblPropInfo.AutoSize = True
        Me.lblPropInfo.BackColor = System.Drawing.Color.Gainsboro
        Me.lblPropInfo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPropInfo.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPropInfo.ForeColor = System.Drawing.Color.Black
        Me.lblPropInfo.Location = New System.Drawing.Point(7, 376)
        Me.lblPropInfo.Name = "lblPropInfo"
        Me.lblPropInfo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPropInfo.Size = New System.Drawing.Size(130, 16)
        Me.lblPropInfo.TabIndex = 130
        Me.lblPropInfo.Text = "PROPPING INFORMATION"
        '
        '_LblSpanNo_10
        '
        Me._LblSpanNo_10.BackColor = System.Drawing.Color.Gainsboro
        Me._LblSpanNo_10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._LblSpanNo_10.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblSpanNo_10.ForeColor = System.Drawing.Color.Black
        Me._LblSpanNo_10.Location = New System.Drawing.Point(704, 71)
        Me._LblSpanNo_10.Name = "_LblSpanNo_10"
        Me._LblSpanNo_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblSpanNo_10.Size = New System.Drawing.Size(57, 17)
        Me._LblSpanNo_10.TabIndex = 93
        Me._LblSpanNo_10.Text = "10"
        Me._LblSpanNo_10.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._LblSpanNo_10.Visible = False
        '
        '_LblSpanNo_9
        '
        Me._LblSpanNo_9.BackColor = System.Drawing.Color.Gainsboro
        Me._LblSpanNo_9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._LblSpanNo_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblSpanNo_9.ForeColor = System.Drawing.Color.Black
        Me._LblSpanNo_9.Location = New System.Drawing.Point(648, 71)
        Me._LblSpanNo_9.Name = "_LblSpanNo_9"
        Me._LblSpanNo_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblSpanNo_9.Size = New System.Drawing.Size(57, 17)
        Me._LblSpanNo_9.TabIndex = 92
        Me._LblSpanNo_9.Text = "9"
        Me._LblSpanNo_9.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._LblSpanNo_9.Visible = False
        '
        '_LblSpanNo_8
        '
        Me._LblSpanNo_8.BackColor = System.Drawing.Color.Gainsboro
        Me._LblSpanNo_8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._LblSpanNo_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblSpanNo_8.ForeColor = System.Drawing.Color.Black
        Me._LblSpanNo_8.Location = New System.Drawing.Point(592, 71)
        Me._LblSpanNo_8.Name = "_LblSpanNo_8"
        Me._LblSpanNo_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblSpanNo_8.Size = New System.Drawing.Size(57, 17)
        Me._LblSpanNo_8.TabIndex = 91
        Me._LblSpanNo_8.Text = "8"
        Me._LblSpanNo_8.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._LblSpanNo_8.Visible = False
        '
        '_LblSpanNo_7
        '
        Me._LblSpanNo_7.BackColor = System.Drawing.Color.Gainsboro
        Me._LblSpanNo_7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._LblSpanNo_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblSpanNo_7.ForeColor = System.Drawing.Color.Black
        Me._LblSpanNo_7.Location = New System.Drawing.Point(536, 71)
        Me._LblSpanNo_7.Name = "_LblSpanNo_7"
        Me._LblSpanNo_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblSpanNo_7.Size = New System.Drawing.Size(57, 17)
        Me._LblSpanNo_7.TabIndex = 90
        Me._LblSpanNo_7.Text = "7"
        Me._LblSpanNo_7.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._LblSpanNo_7.Visible = False
        '
        '_LblSpanNo_6
        '
        Me._LblSpanNo_6.BackColor = System.Drawing.Color.Gainsboro
        Me._LblSpanNo_6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._LblSpanNo_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblSpanNo_6.ForeColor = System.Drawing.Color.Black
        Me._LblSpanNo_6.Location = New System.Drawing.Point(480, 71)
        Me._LblSpanNo_6.Name = "_LblSpanNo_6"
        Me._LblSpanNo_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblSpanNo_6.Size = New System.Drawing.Size(57, 17)
        Me._LblSpanNo_6.TabIndex = 89
        Me._LblSpanNo_6.Text = "6"
        Me._LblSpanNo_6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._LblSpanNo_6.Visible = False
        '
        '_LblSpanNo_5
        '
        Me._LblSpanNo_5.BackColor = System.Drawing.Color.Gainsboro
        Me._LblSpanNo_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._LblSpanNo_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblSpanNo_5.ForeColor = System.Drawing.Color.Black
        Me._LblSpanNo_5.Location = New System.Drawing.Point(424, 71)
        Me._LblSpanNo_5.Name = "_LblSpanNo_5"
        Me._LblSpanNo_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblSpanNo_5.Size = New System.Drawing.Size(57, 17)
        Me._LblSpanNo_5.TabIndex = 88
        Me._LblSpanNo_5.Text = "5"
        Me._LblSpanNo_5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._LblSpanNo_5.Visible = False
        '
        '_LblSpanNo_4
        '
        Me._LblSpanNo_4.BackColor = System.Drawing.Color.Gainsboro
        Me._LblSpanNo_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._LblSpanNo_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblSpanNo_4.ForeColor = System.Drawing.Color.Black
        Me._LblSpanNo_4.Location = New System.Drawing.Point(368, 71)
        Me._LblSpanNo_4.Name = "_LblSpanNo_4"
        Me._LblSpanNo_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblSpanNo_4.Size = New System.Drawing.Size(57, 17)
        Me._LblSpanNo_4.TabIndex = 87
        Me._LblSpanNo_4.Text = "4"
        Me._LblSpanNo_4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._LblSpanNo_4.Visible = False
        '
        '_LblSpanNo_3
        '
        Me._LblSpanNo_3.BackColor = System.Drawing.Color.Gainsboro
        Me._LblSpanNo_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._LblSpanNo_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblSpanNo_3.ForeColor = System.Drawing.Color.Black
        Me._LblSpanNo_3.Location = New System.Drawing.Point(312, 71)
        Me._LblSpanNo_3.Name = "_LblSpanNo_3"
        Me._LblSpanNo_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblSpanNo_3.Size = New System.Drawing.Size(57, 17)
        Me._LblSpanNo_3.TabIndex = 86
        Me._LblSpanNo_3.Text = "3"
        Me._LblSpanNo_3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._LblSpanNo_3.Visible = False
        '
        '_LblSpanNo_2
        '
        Me._LblSpanNo_2.BackColor = System.Drawing.Color.Gainsboro
        Me._LblSpanNo_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._LblSpanNo_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblSpanNo_2.ForeColor = System.Drawing.Color.Black
        Me._LblSpanNo_2.Location = New System.Drawing.Point(256, 71)
        Me._LblSpanNo_2.Name = "_LblSpanNo_2"
        Me._LblSpanNo_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblSpanNo_2.Size = New System.Drawing.Size(57, 17)
        Me._LblSpanNo_2.TabIndex = 85
        Me._LblSpanNo_2.Text = "2"
        Me._LblSpanNo_2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._LblSpanNo_2.Visible = False
        '
        '_LblSpanNo_1
        '
        Me._LblSpanNo_1.BackColor = System.Drawing.Color.Gainsboro
        Me._LblSpanNo_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._LblSpanNo_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblSpanNo_1.ForeColor = System.Drawing.Color.Black
        Me._LblSpanNo_1.Location = New System.Drawing.Point(200, 71)
        Me._LblSpanNo_1.Name = "_LblSpanNo_1"
        Me._LblSpanNo_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblSpanNo_1.Size = New System.Drawing.Size(57, 17)
        Me._LblSpanNo_1.TabIndex = 84
        Me._LblSpanNo_1.Text = "1"
        Me._LblSpanNo_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_LblSpanNo_0
        '
        Me._LblSpanNo_0.BackColor = System.Drawing.Color.Gainsboro
        Me._LblSpanNo_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._LblSpanNo_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblSpanNo_0.ForeColor = System.Drawing.Color.Black
        Me._LblSpanNo_0.Location = New System.Drawing.Point(7, 71)
        Me._LblSpanNo_0.Name = "_LblSpanNo_0"
        Me._LblSpanNo_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblSpanNo_0.Size = New System.Drawing.Size(185, 17)
        Me._LblSpanNo_0.TabIndex = 83
        Me._LblSpanNo_0.Text = "Span number"
        '
        'lblDefInfo
        '
        Me.lblDefInfo.BackColor = System.Drawing.Color.Gainsboro
        Me.lblDefInfo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDefInfo.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDefInfo.ForeColor = System.Drawing.Color.Black
        Me.lblDefInfo.Location = New System.Drawing.Point(8, 143)
        Me.lblDefInfo.Name = "lblDefInfo"
        Me.lblDefInfo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDefInfo.Size = New System.Drawing.Size(185, 17)
        Me.lblDefInfo.TabIndex = 77
        Me.lblDefInfo.Text = "DEFLECTION INFORMATION"
        '
        'lblProjectName
        '
        Me.lblProjectName.BackColor = System.Drawing.Color.Gainsboro
        Me.lblProjectName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblProjectName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblProjectName.ForeColor = System.Drawing.Color.Black
        Me.lblProjectName.Location = New System.Drawing.Point(103, 39)
        Me.lblProjectName.Name = "lblProjectName"
        Me.lblProjectName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblProjectName.Size = New System.Drawing.Size(225, 17)
        Me.lblProjectName.TabIndex = 75
        Me.lblProjectName.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblProject
        '
        Me.lblProject.BackColor = System.Drawing.Color.Gainsboro
        Me.lblProject.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblProject.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblProject.ForeColor = System.Drawing.Color.Black
        Me.lblProject.Location = New System.Drawing.Point(8, 39)
        Me.lblProject.Name = "lblProject"
        Me.lblProject.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblProject.Size = New System.Drawing.Size(89, 17)
        Me.lblProject.TabIndex = 74
        Me.lblProject.Text = "Project Name"
        Me.lblProject.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblLoadInfo
        '
        Me.lblLoadInfo.BackColor = System.Drawing.Color.Gainsboro
        Me.lblLoadInfo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblLoadInfo.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLoadInfo.ForeColor = System.Drawing.Color.Black
        Me.lblLoadInfo.Location = New System.Drawing.Point(8, 262)
        Me.lblLoadInfo.Name = "lblLoadInfo"
        Me.lblLoadInfo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLoadInfo.Size = New System.Drawing.Size(185, 17)
        Me.lblLoadInfo.TabIndex = 70
        Me.lblLoadInfo.Text = "LOADING INFORMATION"
        '
        '_lblSlabDepth_10
        '
        Me._lblSlabDepth_10.BackColor = System.Drawing.Color.Transparent
        Me._lblSlabDepth_10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblSlabDepth_10.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblSlabDepth_10.ForeColor = System.Drawing.Color.Black
        Me._lblSlabDepth_10.Location = New System.Drawing.Point(704, 111)
        Me._lblSlabDepth_10.Name = "_lblSlabDepth_10"
        Me._lblSlabDepth_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSlabDepth_10.Size = New System.Drawing.Size(57, 17)
        Me._lblSlabDepth_10.TabIndex = 68
        Me._lblSlabDepth_10.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._lblSlabDepth_10.Visible = False
        '
        '_lblSlabDepth_9
        '
        Me._lblSlabDepth_9.BackColor = System.Drawing.Color.Transparent
        Me._lblSlabDepth_9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblSlabDepth_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblSlabDepth_9.ForeColor = System.Drawing.Color.Black
        Me._lblSlabDepth_9.Location = New System.Drawing.Point(648, 111)
        Me._lblSlabDepth_9.Name = "_lblSlabDepth_9"
        Me._lblSlabDepth_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSlabDepth_9.Size = New System.Drawing.Size(57, 17)
        Me._lblSlabDepth_9.TabIndex = 67
        Me._lblSlabDepth_9.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._lblSlabDepth_9.Visible = False
        '
        '_lblSlabDepth_8
        '
        Me._lblSlabDepth_8.BackColor = System.Drawing.Color.Transparent
        Me._lblSlabDepth_8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblSlabDepth_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblSlabDepth_8.ForeColor = System.Drawing.Color.Black
        Me._lblSlabDepth_8.Location = New System.Drawing.Point(592, 111)
        Me._lblSlabDepth_8.Name = "_lblSlabDepth_8"
        Me._lblSlabDepth_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSlabDepth_8.Size = New System.Drawing.Size(57, 17)
        Me._lblSlabDepth_8.TabIndex = 66
        Me._lblSlabDepth_8.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._lblSlabDepth_8.Visible = False
        '
        '_lblSlabDepth_7
        '
        Me._lblSlabDepth_7.BackColor = System.Drawing.Color.Transparent
        Me._lblSlabDepth_7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblSlabDepth_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblSlabDepth_7.ForeColor = System.Drawing.Color.Black
        Me._lblSlabDepth_7.Location = New System.Drawing.Point(536, 111)
        Me._lblSlabDepth_7.Name = "_lblSlabDepth_7"
        Me._lblSlabDepth_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSlabDepth_7.Size = New System.Drawing.Size(57, 17)
        Me._lblSlabDepth_7.TabIndex = 65
        Me._lblSlabDepth_7.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._lblSlabDepth_7.Visible = False
        '
        '_lblSlabDepth_6
        '
        Me._lblSlabDepth_6.BackColor = System.Drawing.Color.Transparent
        Me._lblSlabDepth_6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblSlabDepth_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblSlabDepth_6.ForeColor = System.Drawing.Color.Black
        Me._lblSlabDepth_6.Location = New System.Drawing.Point(480, 111)
        Me._lblSlabDepth_6.Name = "_lblSlabDepth_6"
        Me._lblSlabDepth_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSlabDepth_6.Size = New System.Drawing.Size(57, 17)
        Me._lblSlabDepth_6.TabIndex = 64
        Me._lblSlabDepth_6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._lblSlabDepth_6.Visible = False
        '
        '_lblSlabDepth_5
        '
        Me._lblSlabDepth_5.BackColor = System.Drawing.Color.Transparent
        Me._lblSlabDepth_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblSlabDepth_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblSlabDepth_5.ForeColor = System.Drawing.Color.Black
        Me._lblSlabDepth_5.Location = New System.Drawing.Point(424, 111)
        Me._lblSlabDepth_5.Name = "_lblSlabDepth_5"
        Me._lblSlabDepth_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSlabDepth_5.Size = New System.Drawing.Size(57, 17)
        Me._lblSlabDepth_5.TabIndex = 63
        Me._lblSlabDepth_5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._lblSlabDepth_5.Visible = False
        '
        '_lblSlabDepth_4
        '
        Me._lblSlabDepth_4.BackColor = System.Drawing.Color.Transparent
        Me._lblSlabDepth_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblSlabDepth_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblSlabDepth_4.ForeColor = System.Drawing.Color.Black
        Me._lblSlabDepth_4.Location = New System.Drawing.Point(368, 111)
        Me._lblSlabDepth_4.Name = "_lblSlabDepth_4"
        Me._lblSlabDepth_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSlabDepth_4.Size = New System.Drawing.Size(57, 17)
        Me._lblSlabDepth_4.TabIndex = 62
        Me._lblSlabDepth_4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._lblSlabDepth_4.Visible = False
        '
        '_lblSlabDepth_3
        '
        Me._lblSlabDepth_3.BackColor = System.Drawing.Color.Transparent
        Me._lblSlabDepth_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblSlabDepth_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblSlabDepth_3.ForeColor = System.Drawing.Color.Black
        Me._lblSlabDepth_3.Location = New System.Drawing.Point(312, 111)
        Me._lblSlabDepth_3.Name = "_lblSlabDepth_3"
        Me._lblSlabDepth_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSlabDepth_3.Size = New System.Drawing.Size(57, 17)
        Me._lblSlabDepth_3.TabIndex = 61
        Me._lblSlabDepth_3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._lblSlabDepth_3.Visible = False
        '
        '_lblSlabDepth_2
        '
        Me._lblSlabDepth_2.BackColor = System.Drawing.Color.Transparent
        Me._lblSlabDepth_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblSlabDepth_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblSlabDepth_2.ForeColor = System.Drawing.Color.Black
        Me._lblSlabDepth_2.Location = New System.Drawing.Point(256, 111)
        Me._lblSlabDepth_2.Name = "_lblSlabDepth_2"
        Me._lblSlabDepth_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSlabDepth_2.Size = New System.Drawing.Size(57, 17)
        Me._lblSlabDepth_2.TabIndex = 60
        Me._lblSlabDepth_2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._lblSlabDepth_2.Visible = False
        '
        '_lblSlabDepth_1
        '
        Me._lblSlabDepth_1.BackColor = System.Drawing.Color.Transparent
        Me._lblSlabDepth_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblSlabDepth_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblSlabDepth_1.ForeColor = System.Drawing.Color.Black
        Me._lblSlabDepth_1.Location = New System.Drawing.Point(200, 111)
        Me._lblSlabDepth_1.Name = "_lblSlabDepth_1"
        Me._lblSlabDepth_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSlabDepth_1.Size = New System.Drawing.Size(57, 17)
        Me._lblSlabDepth_1.TabIndex = 59
        Me._lblSlabDepth_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lblSpanLength_10
        '
        Me._lblSpanLength_10.BackColor = System.Drawing.Color.Transparent
        Me._lblSpanLength_10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblSpanLength_10.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblSpanLength_10.ForeColor = System.Drawing.Color.Black
        Me._lblSpanLength_10.Location = New System.Drawing.Point(704, 95)
        Me._lblSpanLength_10.Name = "_lblSpanLength_10"
        Me._lblSpanLength_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSpanLength_10.Size = New System.Drawing.Size(57, 17)
        Me._lblSpanLength_10.TabIndex = 58
        Me._lblSpanLength_10.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._lblSpanLength_10.Visible = False
        '
        '_lblSpanLength_9
        '
        Me._lblSpanLength_9.BackColor = System.Drawing.Color.Transparent
        Me._lblSpanLength_9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblSpanLength_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblSpanLength_9.ForeColor = System.Drawing.Color.Black
        Me._lblSpanLength_9.Location = New System.Drawing.Point(648, 95)
        Me._lblSpanLength_9.Name = "_lblSpanLength_9"
        Me._lblSpanLength_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSpanLength_9.Size = New System.Drawing.Size(57, 17)
        Me._lblSpanLength_9.TabIndex = 57
        Me._lblSpanLength_9.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._lblSpanLength_9.Visible = False
        '
        '_lblSpanLength_8
        '
        Me._lblSpanLength_8.BackColor = System.Drawing.Color.Transparent
        Me._lblSpanLength_8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblSpanLength_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblSpanLength_8.ForeColor = System.Drawing.Color.Black
        Me._lblSpanLength_8.Location = New System.Drawing.Point(592, 95)
        Me._lblSpanLength_8.Name = "_lblSpanLength_8"
        Me._lblSpanLength_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSpanLength_8.Size = New System.Drawing.Size(57, 17)
        Me._lblSpanLength_8.TabIndex = 56
        Me._lblSpanLength_8.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._lblSpanLength_8.Visible = False
        '
        '_lblSpanLength_7
        '
        Me._lblSpanLength_7.BackColor = System.Drawing.Color.Transparent
        Me._lblSpanLength_7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblSpanLength_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblSpanLength_7.ForeColor = System.Drawing.Color.Black
        Me._lblSpanLength_7.Location = New System.Drawing.Point(536, 95)
        Me._lblSpanLength_7.Name = "_lblSpanLength_7"
        Me._lblSpanLength_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSpanLength_7.Size = New System.Drawing.Size(57, 17)
        Me._lblSpanLength_7.TabIndex = 55
        Me._lblSpanLength_7.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._lblSpanLength_7.Visible = False
        '
        '_lblSpanLength_6
        '
        Me._lblSpanLength_6.BackColor = System.Drawing.Color.Transparent
        Me._lblSpanLength_6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblSpanLength_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblSpanLength_6.ForeColor = System.Drawing.Color.Black
        Me._lblSpanLength_6.Location = New System.Drawing.Point(480, 95)
        Me._lblSpanLength_6.Name = "_lblSpanLength_6"
        Me._lblSpanLength_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSpanLength_6.Size = New System.Drawing.Size(57, 17)
        Me._lblSpanLength_6.TabIndex = 54
        Me._lblSpanLength_6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._lblSpanLength_6.Visible = False
        '
        '_lblSpanLength_5
        '
        Me._lblSpanLength_5.BackColor = System.Drawing.Color.Transparent
        Me._lblSpanLength_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblSpanLength_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblSpanLength_5.ForeColor = System.Drawing.Color.Black
        Me._lblSpanLength_5.Location = New System.Drawing.Point(424, 95)
        Me._lblSpanLength_5.Name = "_lblSpanLength_5"
        Me._lblSpanLength_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSpanLength_5.Size = New System.Drawing.Size(57, 17)
        Me._lblSpanLength_5.TabIndex = 53
        Me._lblSpanLength_5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._lblSpanLength_5.Visible = False
        '
        '_lblSpanLength_4
        '
        Me._lblSpanLength_4.BackColor = System.Drawing.Color.Transparent
        Me._lblSpanLength_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblSpanLength_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblSpanLength_4.ForeColor = System.Drawing.Color.Black
        Me._lblSpanLength_4.Location = New System.Drawing.Point(368, 95)
        Me._lblSpanLength_4.Name = "_lblSpanLength_4"
        Me._lblSpanLength_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSpanLength_4.Size = New System.Drawing.Size(57, 17)
        Me._lblSpanLength_4.TabIndex = 52
        Me._lblSpanLength_4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._lblSpanLength_4.Visible = False
        '
        '_lblSpanLength_3
        '
        Me._lblSpanLength_3.BackColor = System.Drawing.Color.Transparent
        Me._lblSpanLength_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblSpanLength_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblSpanLength_3.ForeColor = System.Drawing.Color.Black
        Me._lblSpanLength_3.Location = New System.Drawing.Point(312, 95)
        Me._lblSpanLength_3.Name = "_lblSpanLength_3"
        Me._lblSpanLength_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSpanLength_3.Size = New System.Drawing.Size(57, 17)
        Me._lblSpanLength_3.TabIndex = 51
        Me._lblSpanLength_3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._lblSpanLength_3.Visible = False
        '
        '_lblSpanLength_2
        '
        Me._lblSpanLength_2.BackColor = System.Drawing.Color.Transparent
        Me._lblSpanLength_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblSpanLength_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblSpanLength_2.ForeColor = System.Drawing.Color.Black
        Me._lblSpanLength_2.Location = New System.Drawing.Point(256, 95)
        Me._lblSpanLength_2.Name = "_lblSpanLength_2"
        Me._lblSpanLength_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSpanLength_2.Size = New System.Drawing.Size(57, 17)
        Me._lblSpanLength_2.TabIndex = 50
        Me._lblSpanLength_2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._lblSpanLength_2.Visible = False
        '
        '_lblSpanLength_1
        '
        Me._lblSpanLength_1.BackColor = System.Drawing.Color.Transparent
        Me._lblSpanLength_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblSpanLength_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblSpanLength_1.ForeColor = System.Drawing.Color.Black
        Me._lblSpanLength_1.Location = New System.Drawing.Point(200, 95)
        Me._lblSpanLength_1.Name = "_lblSpanLength_1"
        Me._lblSpanLength_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSpanLength_1.Size = New System.Drawing.Size(57, 17)
        Me._lblSpanLength_1.TabIndex = 49
        Me._lblSpanLength_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lblSlabDepth_0
        '
        Me._lblSlabDepth_0.BackColor = System.Drawing.Color.Transparent
        Me._lblSlabDepth_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblSlabDepth_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblSlabDepth_0.ForeColor = System.Drawing.Color.Black
        Me._lblSlabDepth_0.Location = New System.Drawing.Point(8, 111)
        Me._lblSlabDepth_0.Name = "_lblSlabDepth_0"
        Me._lblSlabDepth_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSlabDepth_0.Size = New System.Drawing.Size(185, 17)
        Me._lblSlabDepth_0.TabIndex = 48
        Me._lblSlabDepth_0.Text = "Slab depth (mm)"
        '
        '_lblSpanLength_0
        '
        Me._lblSpanLength_0.BackColor = System.Drawing.Color.Transparent
        Me._lblSpanLength_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblSpanLength_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblSpanLength_0.ForeColor = System.Drawing.Color.Black
        Me._lblSpanLength_0.Location = New System.Drawing.Point(8, 95)
        Me._lblSpanLength_0.Name = "_lblSpanLength_0"
        Me._lblSpanLength_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSpanLength_0.Size = New System.Drawing.Size(185, 17)
        Me._lblSpanLength_0.TabIndex = 46
        Me._lblSpanLength_0.Text = "Centre to centre span length (mm)"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.toolPrint, Me.ToolHelpFmwk})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(785, 25)
        Me.ToolStrip1.TabIndex = 132
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'toolPrint
        '
        Me.toolPrint.Image = My.Resources.Resources.print
        Me.toolPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.toolPrint.Name = "toolPrint"
        Me.toolPrint.Size = New System.Drawing.Size(52, 22)
        Me.toolPrint.Text = "Print"
        '
        'ToolHelpFmwk
        '
        Me.ToolHelpFmwk.Image = My.Resources.Resources.Questionmark
        Me.ToolHelpFmwk.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolHelpFmwk.Name = "ToolHelpFmwk"
        Me.ToolHelpFmwk.Size = New System.Drawing.Size(52, 22)
        Me.ToolHelpFmwk.Text = "Help"
        '
        'StatusLabel
        '
        Me.StatusLabel.AutoSize = True
        Me.StatusLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.StatusLabel.Location = New System.Drawing.Point(12, 589)
        Me.StatusLabel.Name = "StatusLabel"
        Me.StatusLabel.Size = New System.Drawing.Size(0, 14)
        Me.StatusLabel.TabIndex = 133
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusLabelFmwk})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 595)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(785, 22)
        Me.StatusStrip1.TabIndex = 162
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'StatusLabelFmwk
        '
        Me.StatusLabelFmwk.BackColor = System.Drawing.Color.Transparent
        Me.StatusLabelFmwk.Name = "StatusLabelFmwk"
        Me.StatusLabelFmwk.Size = New System.Drawing.Size(70, 17)
        Me.StatusLabelFmwk.Text = "Information"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(-300, 170)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(52, 29)
        Me.Button1.TabIndex = 163
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'FormworkInput
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(785, 617)
        Me.Controls.Add(Me.FmwkCalc)
        Me.Controls.Add(Me.BacktoSpans)
        Me.Controls.Add(Me.CompositeInput)
        Me.Controls.Add(Me.cmbAddProp)
        Me.Controls.Add(Me.lblAddProps)
        Me.Controls.Add(Me.cmbStackdMat)
        Me.Controls.Add(Me.frmPropType)
        Me.Controls.Add(Me.lblStackedMaterial)
        Me.Controls.Add(Me.FrmHPPlusExtra)
        Me.Controls.Add(Me.cmbPondedConc)
        Me.Controls.Add(Me.lblPondedConc)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.StatusLabel)
        Me.Controls.Add(Me._txtFmwkDefLimit_10)
        Me.Controls.Add(Me._txtFmwkDefLimit_9)
        Me.Controls.Add(Me._txtFmwkDefLimit_8)
        Me.Controls.Add(Me._txtFmwkDefLimit_7)
        Me.Controls.Add(Me._txtFmwkDefLimit_6)
        Me.Controls.Add(Me._txtFmwkDefLimit_5)
        Me.Controls.Add(Me._txtFmwkDefLimit_4)
        Me.Controls.Add(Me._txtFmwkDefLimit_3)
        Me.Controls.Add(Me._txtFmwkDefLimit_2)
        Me.Controls.Add(Me._txtFmwkDefLimit_1)
        Me.Controls.Add(Me._txtMaxDef_10)
        Me.Controls.Add(Me._txtMaxDef_9)
        Me.Controls.Add(Me._txtMaxDef_8)
        Me.Controls.Add(Me._txtMaxDef_7)
        Me.Controls.Add(Me._txtMaxDef_6)
        Me.Controls.Add(Me._txtMaxDef_5)
        Me.Controls.Add(Me._txtMaxDef_4)
        Me.Controls.Add(Me._txtMaxDef_3)
        Me.Controls.Add(Me._txtMaxDef_2)
        Me.Controls.Add(Me._txtMaxDef_1)
        Me.Controls.Add(Me._txtConcDens_10)
        Me.Controls.Add(Me._txtConcDens_9)
        Me.Controls.Add(Me._txtConcDens_8)
        Me.Controls.Add(Me._txtConcDens_7)
        Me.Controls.Add(Me._txtConcDens_6)
        Me.Controls.Add(Me._txtConcDens_5)
        Me.Controls.Add(Me._txtConcDens_4)
        Me.Controls.Add(Me._txtConcDens_3)
        Me.Controls.Add(Me._txtConcDens_2)
        Me.Controls.Add(Me._txtConcDens_1)
        Me.Controls.Add(Me._txtReoAllow_10)
        Me.Controls.Add(Me._txtReoAllow_9)
        Me.Controls.Add(Me._txtReoAllow_8)
        Me.Controls.Add(Me._txtReoAllow_7)
        Me.Controls.Add(Me._txtReoAllow_6)
        Me.Controls.Add(Me._txtReoAllow_5)
        Me.Controls.Add(Me._txtReoAllow_4)
        Me.Controls.Add(Me._txtReoAllow_3)
        Me.Controls.Add(Me._txtReoAllow_2)
        Me.Controls.Add(Me._txtReoAllow_1)
        Me.Controls.Add(Me._txtStackdMat_10)
        Me.Controls.Add(Me._txtStackdMat_9)
        Me.Controls.Add(Me._txtStackdMat_8)
        Me.Controls.Add(Me._txtStackdMat_7)
        Me.Controls.Add(Me._txtStackdMat_6)
        Me.Controls.Add(Me._txtStackdMat_5)
        Me.Controls.Add(Me._txtStackdMat_4)
        Me.Controls.Add(Me._txtStackdMat_3)
        Me.Controls.Add(Me._txtStackdMat_2)
        Me.Controls.Add(Me._txtStackdMat_1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.cmdPrintForm)
        Me.Controls.Add(Me.cmdCapture)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.frmAnalysisOption)
        Me.Controls.Add(Me.PictLogo)
        Me.Controls.Add(Me.lblPropInfo)
        Me.Controls.Add(Me.lblMaxDef)
        Me.Controls.Add(Me._LblSpanNo_10)
        Me.Controls.Add(Me._LblSpanNo_9)
        Me.Controls.Add(Me._LblSpanNo_8)
        Me.Controls.Add(Me._LblSpanNo_7)
        Me.Controls.Add(Me._LblSpanNo_6)
        Me.Controls.Add(Me._LblSpanNo_5)
        Me.Controls.Add(Me._LblSpanNo_4)
        Me.Controls.Add(Me._LblSpanNo_3)
        Me.Controls.Add(Me._LblSpanNo_2)
        Me.Controls.Add(Me._LblSpanNo_1)
        Me.Controls.Add(Me._LblSpanNo_0)
        Me.Controls.Add(Me.lblDefInfo)
        Me.Controls.Add(Me.lblProjectName)
        Me.Controls.Add(Me.lblProject)
        Me.Controls.Add(Me.lblStackdMat)
        Me.Controls.Add(Me.lblReoAllow)
        Me.Controls.Add(Me.lblConcDens)
        Me.Controls.Add(Me.lblLoadInfo)
        Me.Controls.Add(Me.lblFmwkDefLimit)
        Me.Controls.Add(Me._lblSlabDepth_10)
        Me.Controls.Add(Me._lblSlabDepth_9)
        Me.Controls.Add(Me._lblSlabDepth_8)
        Me.Controls.Add(Me._lblSlabDepth_7)
        Me.Controls.Add(Me._lblSlabDepth_6)
        Me.Controls.Add(Me._lblSlabDepth_5)
        Me.Controls.Add(Me._lblSlabDepth_4)
        Me.Controls.Add(Me._lblSlabDepth_3)
        Me.Controls.Add(Me._lblSlabDepth_2)
        Me.Controls.Add(Me._lblSlabDepth_1)
        Me.Controls.Add(Me._lblSpanLength_10)
        Me.Controls.Add(Me._lblSpanLength_9)
        Me.Controls.Add(Me._lblSpanLength_8)
        Me.Controls.Add(Me._lblSpanLength_7)
        Me.Controls.Add(Me._lblSpanLength_6)
        Me.Controls.Add(Me._lblSpanLength_5)
        Me.Controls.Add(Me._lblSpanLength_4)
        Me.Controls.Add(Me._lblSpanLength_3)
        Me.Controls.Add(Me._lblSpanLength_2)
        Me.Controls.Add(Me._lblSpanLength_1)
        Me.Controls.Add(Me._lblSlabDepth_0)
        Me.Controls.Add(Me._lblSpanLength_0)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(41, 103)
        Me.Name = "FormworkInput"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = "Formwork Input"
        Me.Text = "Obsatra JalroLia® formwork design information"
        Me.FrmHPPlusExtra.ResumeLayout(False)
        Me.frmPropType.ResumeLayout(False)
        Me.frmAnalysisOption.ResumeLayout(False)
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
