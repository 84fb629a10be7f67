Partial Class CompositeInput
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.toolPrint = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolHelpFmwk = New System.Windows.Forms.ToolStripButton()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.StatusLabelComp = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblProject = New System.Windows.Forms.Label()
        Me.lblProjectName = New System.Windows.Forms.Label()
        Me.PictLogo = New System.Windows.Forms.PictureBox()
        Me.Picture1 = New System.Windows.Forms.PictureBox()
        Me.cmdCapture = New System.Windows.Forms.Button()
        Me.cmdPrintForm = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me._lblSpanNo_0 = New System.Windows.Forms.Label()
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
        Me._lblSpanLength_0 = New System.Windows.Forms.Label()
        Me._lblSpanLength_1 = New System.Windows.Forms.Label()
        Me._lblSpanLength_2 = New System.Windows.Forms.Label()
        Me._lblSpanLength_3 = New System.Windows.Forms.Label()
        Me._lblSpanLength_4 = New System.Windows.Forms.Label()
        Me._lblSpanLength_5 = New System.Windows.Forms.Label()
        Me._lblSpanLength_6 = New System.Windows.Forms.Label()
        Me._lblSpanLength_7 = New System.Windows.Forms.Label()
        Me._lblSpanLength_8 = New System.Windows.Forms.Label()
        Me._lblSpanLength_9 = New System.Windows.Forms.Label()
        Me._lblSpanLength_10 = New System.Windows.Forms.Label()
        Me._lblSlabDepth_0 = New System.Windows.Forms.Label()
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
        Me.lblLoadInfo = New System.Windows.Forms.Label()
        Me.lblSuperDeadLoad = New System.Windows.Forms.Label()
        Me._txtSuperDeadLoad_1 = New System.Windows.Forms.TextBox()
        Me._txtSuperDeadLoad_2 = New System.Windows.Forms.TextBox()
        Me._txtSuperDeadLoad_3 = New System.Windows.Forms.TextBox()
        Me._txtSuperDeadLoad_4 = New System.Windows.Forms.TextBox()
        Me._txtSuperDeadLoad_5 = New System.Windows.Forms.TextBox()
        Me._txtSuperDeadLoad_6 = New System.Windows.Forms.TextBox()
        Me._txtSuperDeadLoad_7 = New System.Windows.Forms.TextBox()
        Me._txtSuperDeadLoad_8 = New System.Windows.Forms.TextBox()
        Me._txtSuperDeadLoad_9 = New System.Windows.Forms.TextBox()
        Me._txtSuperDeadLoad_10 = New System.Windows.Forms.TextBox()
        Me.lblImposedLoad = New System.Windows.Forms.Label()
        Me._txtImposedLoad_1 = New System.Windows.Forms.TextBox()
        Me._txtImposedLoad_2 = New System.Windows.Forms.TextBox()
        Me._txtImposedLoad_3 = New System.Windows.Forms.TextBox()
        Me._txtImposedLoad_4 = New System.Windows.Forms.TextBox()
        Me._txtImposedLoad_5 = New System.Windows.Forms.TextBox()
        Me._txtImposedLoad_6 = New System.Windows.Forms.TextBox()
        Me._txtImposedLoad_7 = New System.Windows.Forms.TextBox()
        Me._txtImposedLoad_8 = New System.Windows.Forms.TextBox()
        Me._txtImposedLoad_9 = New System.Windows.Forms.TextBox()
        Me._txtImposedLoad_10 = New System.Windows.Forms.TextBox()
        Me.lblConcInfo = New System.Windows.Forms.Label()
        Me.lblConcStrength = New System.Windows.Forms.Label()
        Me._txtConcStrength_1 = New System.Windows.Forms.TextBox()
        Me._txtConcStrength_2 = New System.Windows.Forms.TextBox()
        Me._txtConcStrength_3 = New System.Windows.Forms.TextBox()
        Me._txtConcStrength_4 = New System.Windows.Forms.TextBox()
        Me._txtConcStrength_5 = New System.Windows.Forms.TextBox()
        Me._txtConcStrength_6 = New System.Windows.Forms.TextBox()
        Me._txtConcStrength_7 = New System.Windows.Forms.TextBox()
        Me._txtConcStrength_8 = New System.Windows.Forms.TextBox()
        Me._txtConcStrength_9 = New System.Windows.Forms.TextBox()
        Me._txtConcStrength_10 = New System.Windows.Forms.TextBox()
        Me.lblOtherInfo = New System.Windows.Forms.Label()
        Me.lblShortTermFac = New System.Windows.Forms.Label()
        Me._txtShortTermFac_1 = New System.Windows.Forms.TextBox()
        Me._txtShortTermFac_2 = New System.Windows.Forms.TextBox()
        Me._txtShortTermFac_3 = New System.Windows.Forms.TextBox()
        Me._txtShortTermFac_4 = New System.Windows.Forms.TextBox()
        Me._txtShortTermFac_5 = New System.Windows.Forms.TextBox()
        Me._txtShortTermFac_6 = New System.Windows.Forms.TextBox()
        Me._txtShortTermFac_7 = New System.Windows.Forms.TextBox()
        Me._txtShortTermFac_8 = New System.Windows.Forms.TextBox()
        Me._txtShortTermFac_9 = New System.Windows.Forms.TextBox()
        Me._txtShortTermFac_10 = New System.Windows.Forms.TextBox()
        Me.lblLongTermFac = New System.Windows.Forms.Label()
        Me._txtLongTermFac_1 = New System.Windows.Forms.TextBox()
        Me._txtLongTermFac_2 = New System.Windows.Forms.TextBox()
        Me._txtLongTermFac_3 = New System.Windows.Forms.TextBox()
        Me._txtLongTermFac_4 = New System.Windows.Forms.TextBox()
        Me._txtLongTermFac_5 = New System.Windows.Forms.TextBox()
        Me._txtLongTermFac_6 = New System.Windows.Forms.TextBox()
        Me._txtLongTermFac_7 = New System.Windows.Forms.TextBox()
        Me._txtLongTermFac_8 = New System.Windows.Forms.TextBox()
        Me._txtLongTermFac_9 = New System.Windows.Forms.TextBox()
        Me._txtLongTermFac_10 = New System.Windows.Forms.TextBox()
        Me.lblkcs = New System.Windows.Forms.Label()
        Me._txtkcs_1 = New System.Windows.Forms.TextBox()
        Me._txtkcs_2 = New System.Windows.Forms.TextBox()
        Me._txtkcs_3 = New System.Windows.Forms.TextBox()
        Me._txtkcs_4 = New System.Windows.Forms.TextBox()
        Me._txtkcs_5 = New System.Windows.Forms.TextBox()
        Me._txtkcs_6 = New System.Windows.Forms.TextBox()
        Me._txtkcs_7 = New System.Windows.Forms.TextBox()
        Me._txtkcs_8 = New System.Windows.Forms.TextBox()
        Me._txtkcs_9 = New System.Windows.Forms.TextBox()
        Me._txtkcs_10 = New System.Windows.Forms.TextBox()
        Me.lblCombFac = New System.Windows.Forms.Label()
        Me._txtCombFac_1 = New System.Windows.Forms.TextBox()
        Me._txtCombFac_2 = New System.Windows.Forms.TextBox()
        Me._txtCombFac_3 = New System.Windows.Forms.TextBox()
        Me._txtCombFac_4 = New System.Windows.Forms.TextBox()
        Me._txtCombFac_5 = New System.Windows.Forms.TextBox()
        Me._txtCombFac_6 = New System.Windows.Forms.TextBox()
        Me._txtCombFac_7 = New System.Windows.Forms.TextBox()
        Me._txtCombFac_8 = New System.Windows.Forms.TextBox()
        Me._txtCombFac_9 = New System.Windows.Forms.TextBox()
        Me._txtCombFac_10 = New System.Windows.Forms.TextBox()
        Me.lblMeshSize = New System.Windows.Forms.Label()
        Me._cmbMeshSpan_1 = New System.Windows.Forms.ComboBox()
        Me._cmbMeshSpan_2 = New System.Windows.Forms.ComboBox()
        Me._cmbMeshSpan_3 = New System.Windows.Forms.ComboBox()
        Me._cmbMeshSpan_4 = New System.Windows.Forms.ComboBox()
        Me._cmbMeshSpan_5 = New System.Windows.Forms.ComboBox()
        Me._cmbMeshSpan_6 = New System.Windows.Forms.ComboBox()
        Me._cmbMeshSpan_7 = New System.Windows.Forms.ComboBox()
        Me._cmbMeshSpan_8 = New System.Windows.Forms.ComboBox()
        Me._cmbMeshSpan_9 = New System.Windows.Forms.ComboBox()
        Me._cmbMeshSpan_10 = New System.Windows.Forms.ComboBox()
        Me.lblDefInfo = New System.Windows.Forms.Label()
        Me.lblSlabDefCriterion = New System.Windows.Forms.Label()
        Me._txtSlabDefCriterion_1 = New System.Windows.Forms.TextBox()
        Me._txtSlabDefCriterion_2 = New System.Windows.Forms.TextBox()
        Me._txtSlabDefCriterion_3 = New System.Windows.Forms.TextBox()
        Me._txtSlabDefCriterion_4 = New System.Windows.Forms.TextBox()
        Me._txtSlabDefCriterion_5 = New System.Windows.Forms.TextBox()
        Me._txtSlabDefCriterion_6 = New System.Windows.Forms.TextBox()
        Me._txtSlabDefCriterion_7 = New System.Windows.Forms.TextBox()
        Me._txtSlabDefCriterion_8 = New System.Windows.Forms.TextBox()
        Me._txtSlabDefCriterion_9 = New System.Windows.Forms.TextBox()
        Me._txtSlabDefCriterion_10 = New System.Windows.Forms.TextBox()
        Me.lblimplddeflim2 = New System.Windows.Forms.Label()
        Me._txtImpLdDefLim2_1 = New System.Windows.Forms.TextBox()
        Me._txtImpLdDefLim2_2 = New System.Windows.Forms.TextBox()
        Me._txtImpLdDefLim2_3 = New System.Windows.Forms.TextBox()
        Me._txtImpLdDefLim2_4 = New System.Windows.Forms.TextBox()
        Me._txtImpLdDefLim2_5 = New System.Windows.Forms.TextBox()
        Me._txtImpLdDefLim2_6 = New System.Windows.Forms.TextBox()
        Me._txtImpLdDefLim2_7 = New System.Windows.Forms.TextBox()
        Me._txtImpLdDefLim2_8 = New System.Windows.Forms.TextBox()
        Me._txtImpLdDefLim2_9 = New System.Windows.Forms.TextBox()
        Me._txtImpLdDefLim2_10 = New System.Windows.Forms.TextBox()
        Me.lblSlabDefLimit = New System.Windows.Forms.Label()
        Me._txtSlabDefLimit_1 = New System.Windows.Forms.TextBox()
        Me._txtSlabDefLimit_2 = New System.Windows.Forms.TextBox()
        Me._txtSlabDefLimit_3 = New System.Windows.Forms.TextBox()
        Me._txtSlabDefLimit_4 = New System.Windows.Forms.TextBox()
        Me._txtSlabDefLimit_5 = New System.Windows.Forms.TextBox()
        Me._txtSlabDefLimit_6 = New System.Windows.Forms.TextBox()
        Me._txtSlabDefLimit_7 = New System.Windows.Forms.TextBox()
        Me._txtSlabDefLimit_8 = New System.Windows.Forms.TextBox()
        Me._txtSlabDefLimit_9 = New System.Windows.Forms.TextBox()
        Me._txtSlabDefLimit_10 = New System.Windows.Forms.TextBox()
        Me.frmLocation = New System.Windows.Forms.GroupBox()
        Me.lblExposure = New System.Windows.Forms.Label()
        Me.cmbExposure = New System.Windows.Forms.ComboBox()
        Me.lblBuildLocation = New System.Windows.Forms.Label()
        Me.cmbBuildLocation = New System.Windows.Forms.ComboBox()
        Me.FrmCompDesMtd = New System.Windows.Forms.GroupBox()
        Me.lblRestraint = New System.Windows.Forms.Label()
        Me.cmbRestraint = New System.Windows.Forms.ComboBox()
        Me.lblDegCC = New System.Windows.Forms.Label()
        Me.cmbDegCC = New System.Windows.Forms.ComboBox()
        Me.lblCCPos = New System.Windows.Forms.Label()
        Me.cmbCCPos = New System.Windows.Forms.ComboBox()
        Me.FrmUsage = New System.Windows.Forms.GroupBox()
        Me._optUsage_1 = New System.Windows.Forms.RadioButton()
        Me._optUsage_2 = New System.Windows.Forms.RadioButton()
        Me.lblMeshType = New System.Windows.Forms.Label()
        Me.cmbMeshType = New System.Windows.Forms.ComboBox()
        Me.lblMesh = New System.Windows.Forms.Label()
        Me.cmbMesh = New System.Windows.Forms.ComboBox()
        Me.cmbMeshSize = New System.Windows.Forms.ComboBox()
        Me.lblvarsize = New System.Windows.Forms.Label()
        Me.frmFCC = New System.Windows.Forms.GroupBox()
        Me.lblFlexCrackControl = New System.Windows.Forms.Label()
        Me.cmbFlexCrackControl = New System.Windows.Forms.ComboBox()
        Me.frmRedist = New System.Windows.Forms.GroupBox()
        Me.lblRedist = New System.Windows.Forms.Label()
        Me.cmbRedist = New System.Windows.Forms.ComboBox()
        Me.lblShrinkRedist = New System.Windows.Forms.Label()
        Me.cmbShrinkRedist = New System.Windows.Forms.ComboBox()
        Me.frmReo = New System.Windows.Forms.GroupBox()
        Me.lblDefineReo = New System.Windows.Forms.Label()
        Me.cmbDefineReo = New System.Windows.Forms.ComboBox()
        Me.lblNegReoCentreAll = New System.Windows.Forms.Label()
        Me.txtNegReoCentreAll = New System.Windows.Forms.TextBox()
        Me.FrmDeckFireReo = New System.Windows.Forms.GroupBox()
        Me.lblDeckFireReo = New System.Windows.Forms.Label()
        Me.cmbDeckFireReo = New System.Windows.Forms.ComboBox()
        Me.frmShrinkReoFire = New System.Windows.Forms.GroupBox()
        Me.lblShrinkFireReo = New System.Windows.Forms.Label()
        Me.cmbShrinkFireReo = New System.Windows.Forms.ComboBox()
        Me.frmPointLine = New System.Windows.Forms.GroupBox()
        Me.lblPointLine = New System.Windows.Forms.Label()
        Me.cmbPointLine = New System.Windows.Forms.ComboBox()
        Me.PointLoadEdit = New System.Windows.Forms.Button()
        Me.BacktoSpans = New System.Windows.Forms.Button()
        Me.BackToFmwk = New System.Windows.Forms.Button()
        Me.ReoInput = New System.Windows.Forms.Button()
        Me.CompositeCalc = New System.Windows.Forms.Button()
        Me.frmLocation.SuspendLayout()
        Me.FrmCompDesMtd.SuspendLayout()
        Me.FrmUsage.SuspendLayout()
        Me.frmFCC.SuspendLayout()
        Me.frmRedist.SuspendLayout()
        Me.frmReo.SuspendLayout()
        Me.FrmDeckFireReo.SuspendLayout()
        Me.frmShrinkReoFire.SuspendLayout()
        Me.frmPointLine.SuspendLayout()
        CType(Me.PictLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.toolPrint, Me.ToolStripSeparator3, Me.ToolHelpFmwk})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(791, 25)
        Me.ToolStrip1.TabIndex = 213
        '
        'toolPrint
        '
        Me.toolPrint.Image = My.Resources.Resources.print
        Me.toolPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.toolPrint.Name = "toolPrint"
        Me.toolPrint.Size = New System.Drawing.Size(52, 22)
        Me.toolPrint.Text = "Print"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'ToolHelpFmwk
        '
        Me.ToolHelpFmwk.Image = My.Resources.Resources.Questionmark
        Me.ToolHelpFmwk.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolHelpFmwk.Name = "ToolHelpFmwk"
        Me.ToolHelpFmwk.Size = New System.Drawing.Size(52, 22)
        Me.ToolHelpFmwk.Text = "Help"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusLabelComp})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 734)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(791, 22)
        Me.StatusStrip1.TabIndex = 214
        '
        'StatusLabelComp
        '
        Me.StatusLabelComp.Name = "StatusLabelComp"
        Me.StatusLabelComp.Size = New System.Drawing.Size(70, 17)
        Me.StatusLabelComp.Text = "Information"
        '
        'lblProject
        '
        Me.lblProject.BackColor = System.Drawing.Color.Gainsboro
        Me.lblProject.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblProject.Location = New System.Drawing.Point(8, 32)
        Me.lblProject.Name = "lblProject"
        Me.lblProject.Size = New System.Drawing.Size(89, 17)
        Me.lblProject.TabIndex = 0
        Me.lblProject.Text = "Project Name"
        Me.lblProject.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblProjectName
        '
        Me.lblProjectName.BackColor = System.Drawing.Color.Gainsboro
        Me.lblProjectName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblProjectName.Location = New System.Drawing.Point(103, 32)
        Me.lblProjectName.Name = "lblProjectName"
        Me.lblProjectName.Size = New System.Drawing.Size(300, 17)
        Me.lblProjectName.TabIndex = 1
        Me.lblProjectName.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'PictLogo
        '
        Me.PictLogo.BackColor = System.Drawing.Color.White
        Me.PictLogo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictLogo.Location = New System.Drawing.Point(664, 28)
        Me.PictLogo.Name = "PictLogo"
        Me.PictLogo.Size = New System.Drawing.Size(95, 33)
        Me.PictLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictLogo.TabIndex = 2
        Me.PictLogo.TabStop = False
        '
        'Picture1
        '
        Me.Picture1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Picture1.Location = New System.Drawing.Point(420, 28)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(62, 28)
        Me.Picture1.TabIndex = 3
        Me.Picture1.TabStop = False
        Me.Picture1.Visible = False
        '
        'cmdCapture
        '
        Me.cmdCapture.Location = New System.Drawing.Point(490, 30)
        Me.cmdCapture.Name = "cmdCapture"
        Me.cmdCapture.Size = New System.Drawing.Size(52, 22)
        Me.cmdCapture.TabIndex = 4
        Me.cmdCapture.Text = "Capture"
        Me.cmdCapture.Visible = False
        '
        'cmdPrintForm
        '
        Me.cmdPrintForm.Location = New System.Drawing.Point(550, 30)
        Me.cmdPrintForm.Name = "cmdPrintForm"
        Me.cmdPrintForm.Size = New System.Drawing.Size(52, 22)
        Me.cmdPrintForm.TabIndex = 5
        Me.cmdPrintForm.Text = "Print"
        Me.cmdPrintForm.Visible = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(-300, 170)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(52, 29)
        Me.Button1.TabIndex = 6
        Me.Button1.Text = "Button1"
        '
        '_lblSpanNo_0
        '
        Me._lblSpanNo_0.BackColor = System.Drawing.Color.Gainsboro
        Me._lblSpanNo_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblSpanNo_0.Location = New System.Drawing.Point(8, 66)
        Me._lblSpanNo_0.Name = "_lblSpanNo_0"
        Me._lblSpanNo_0.Size = New System.Drawing.Size(185, 17)
        Me._lblSpanNo_0.TabIndex = 7
        Me._lblSpanNo_0.Text = "Span number"
        '
        '_lblSpanNo_1
        '
        Me._lblSpanNo_1.BackColor = System.Drawing.Color.Gainsboro
        Me._lblSpanNo_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblSpanNo_1.Location = New System.Drawing.Point(200, 66)
        Me._lblSpanNo_1.Name = "_lblSpanNo_1"
        Me._lblSpanNo_1.Size = New System.Drawing.Size(57, 17)
        Me._lblSpanNo_1.TabIndex = 8
        Me._lblSpanNo_1.Text = "1"
        Me._lblSpanNo_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._lblSpanNo_1.Visible = False
        '
        '_lblSpanNo_2
        '
        Me._lblSpanNo_2.BackColor = System.Drawing.Color.Gainsboro
        Me._lblSpanNo_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblSpanNo_2.Location = New System.Drawing.Point(257, 66)
        Me._lblSpanNo_2.Name = "_lblSpanNo_2"
        Me._lblSpanNo_2.Size = New System.Drawing.Size(57, 17)
        Me._lblSpanNo_2.TabIndex = 9
        Me._lblSpanNo_2.Text = "2"
        Me._lblSpanNo_2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._lblSpanNo_2.Visible = False
        '
        '_lblSpanNo_3
        '
        Me._lblSpanNo_3.BackColor = System.Drawing.Color.Gainsboro
        Me._lblSpanNo_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblSpanNo_3.Location = New System.Drawing.Point(314, 66)
        Me._lblSpanNo_3.Name = "_lblSpanNo_3"
        Me._lblSpanNo_3.Size = New System.Drawing.Size(57, 17)
        Me._lblSpanNo_3.TabIndex = 10
        Me._lblSpanNo_3.Text = "3"
        Me._lblSpanNo_3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._lblSpanNo_3.Visible = False
        '
        '_lblSpanNo_4
        '
        Me._lblSpanNo_4.BackColor = System.Drawing.Color.Gainsboro
        Me._lblSpanNo_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblSpanNo_4.Location = New System.Drawing.Point(371, 66)
        Me._lblSpanNo_4.Name = "_lblSpanNo_4"
        Me._lblSpanNo_4.Size = New System.Drawing.Size(57, 17)
        Me._lblSpanNo_4.TabIndex = 11
        Me._lblSpanNo_4.Text = "4"
        Me._lblSpanNo_4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._lblSpanNo_4.Visible = False
        '
        '_lblSpanNo_5
        '
        Me._lblSpanNo_5.BackColor = System.Drawing.Color.Gainsboro
        Me._lblSpanNo_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblSpanNo_5.Location = New System.Drawing.Point(428, 66)
        Me._lblSpanNo_5.Name = "_lblSpanNo_5"
        Me._lblSpanNo_5.Size = New System.Drawing.Size(57, 17)
        Me._lblSpanNo_5.TabIndex = 12
        Me._lblSpanNo_5.Text = "5"
        Me._lblSpanNo_5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._lblSpanNo_5.Visible = False
        '
        '_lblSpanNo_6
        '
        Me._lblSpanNo_6.BackColor = System.Drawing.Color.Gainsboro
        Me._lblSpanNo_6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblSpanNo_6.Location = New System.Drawing.Point(485, 66)
        Me._lblSpanNo_6.Name = "_lblSpanNo_6"
        Me._lblSpanNo_6.Size = New System.Drawing.Size(57, 17)
        Me._lblSpanNo_6.TabIndex = 13
        Me._lblSpanNo_6.Text = "6"
        Me._lblSpanNo_6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._lblSpanNo_6.Visible = False
        '
        '_lblSpanNo_7
        '
        Me._lblSpanNo_7.BackColor = System.Drawing.Color.Gainsboro
        Me._lblSpanNo_7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblSpanNo_7.Location = New System.Drawing.Point(542, 66)
        Me._lblSpanNo_7.Name = "_lblSpanNo_7"
        Me._lblSpanNo_7.Size = New System.Drawing.Size(57, 17)
        Me._lblSpanNo_7.TabIndex = 14
        Me._lblSpanNo_7.Text = "7"
        Me._lblSpanNo_7.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._lblSpanNo_7.Visible = False
        '
        '_lblSpanNo_8
        '
        Me._lblSpanNo_8.BackColor = System.Drawing.Color.Gainsboro
        Me._lblSpanNo_8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblSpanNo_8.Location = New System.Drawing.Point(599, 66)
        Me._lblSpanNo_8.Name = "_lblSpanNo_8"
        Me._lblSpanNo_8.Size = New System.Drawing.Size(57, 17)
        Me._lblSpanNo_8.TabIndex = 15
        Me._lblSpanNo_8.Text = "8"
        Me._lblSpanNo_8.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._lblSpanNo_8.Visible = False
        '
        '_lblSpanNo_9
        '
        Me._lblSpanNo_9.BackColor = System.Drawing.Color.Gainsboro
        Me._lblSpanNo_9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblSpanNo_9.Location = New System.Drawing.Point(656, 66)
        Me._lblSpanNo_9.Name = "_lblSpanNo_9"
        Me._lblSpanNo_9.Size = New System.Drawing.Size(57, 17)
        Me._lblSpanNo_9.TabIndex = 16
        Me._lblSpanNo_9.Text = "9"
        Me._lblSpanNo_9.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._lblSpanNo_9.Visible = False
        '
        '_lblSpanNo_10
        '
        Me._lblSpanNo_10.BackColor = System.Drawing.Color.Gainsboro
        Me._lblSpanNo_10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblSpanNo_10.Location = New System.Drawing.Point(713, 66)
        Me._lblSpanNo_10.Name = "_lblSpanNo_10"
        Me._lblSpanNo_10.Size = New System.Drawing.Size(57, 17)
        Me._lblSpanNo_10.TabIndex = 17
        Me._lblSpanNo_10.Text = "10"
        Me._lblSpanNo_10.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._lblSpanNo_10.Visible = False
        '
        '_lblSpanLength_0
        '
        Me._lblSpanLength_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblSpanLength_0.Location = New System.Drawing.Point(8, 86)
        Me._lblSpanLength_0.Name = "_lblSpanLength_0"
        Me._lblSpanLength_0.Size = New System.Drawing.Size(185, 17)
        Me._lblSpanLength_0.TabIndex = 18
        Me._lblSpanLength_0.Text = "Centre to centre span length (mm)"
        '
        '_lblSpanLength_1
        '
        Me._lblSpanLength_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblSpanLength_1.Location = New System.Drawing.Point(200, 86)
        Me._lblSpanLength_1.Name = "_lblSpanLength_1"
        Me._lblSpanLength_1.Size = New System.Drawing.Size(57, 17)
        Me._lblSpanLength_1.TabIndex = 19
        Me._lblSpanLength_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._lblSpanLength_1.Visible = False
        '
        '_lblSpanLength_2
        '
        Me._lblSpanLength_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblSpanLength_2.Location = New System.Drawing.Point(257, 86)
        Me._lblSpanLength_2.Name = "_lblSpanLength_2"
        Me._lblSpanLength_2.Size = New System.Drawing.Size(57, 17)
        Me._lblSpanLength_2.TabIndex = 20
        Me._lblSpanLength_2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._lblSpanLength_2.Visible = False
        '
        '_lblSpanLength_3
        '
        Me._lblSpanLength_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblSpanLength_3.Location = New System.Drawing.Point(314, 86)
        Me._lblSpanLength_3.Name = "_lblSpanLength_3"
        Me._lblSpanLength_3.Size = New System.Drawing.Size(57, 17)
        Me._lblSpanLength_3.TabIndex = 21
        Me._lblSpanLength_3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._lblSpanLength_3.Visible = False
        '
        '_lblSpanLength_4
        '
        Me._lblSpanLength_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblSpanLength_4.Location = New System.Drawing.Point(371, 86)
        Me._lblSpanLength_4.Name = "_lblSpanLength_4"
        Me._lblSpanLength_4.Size = New System.Drawing.Size(57, 17)
        Me._lblSpanLength_4.TabIndex = 22
        Me._lblSpanLength_4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._lblSpanLength_4.Visible = False
        '
        '_lblSpanLength_5
        '
        Me._lblSpanLength_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblSpanLength_5.Location = New System.Drawing.Point(428, 86)
        Me._lblSpanLength_5.Name = "_lblSpanLength_5"
        Me._lblSpanLength_5.Size = New System.Drawing.Size(57, 17)
        Me._lblSpanLength_5.TabIndex = 23
        Me._lblSpanLength_5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._lblSpanLength_5.Visible = False
        '
        '_lblSpanLength_6
        '
        Me._lblSpanLength_6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblSpanLength_6.Location = New System.Drawing.Point(485, 86)
        Me._lblSpanLength_6.Name = "_lblSpanLength_6"
        Me._lblSpanLength_6.Size = New System.Drawing.Size(57, 17)
        Me._lblSpanLength_6.TabIndex = 24
        Me._lblSpanLength_6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._lblSpanLength_6.Visible = False
        '
        '_lblSpanLength_7
        '
        Me._lblSpanLength_7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblSpanLength_7.Location = New System.Drawing.Point(542, 86)
        Me._lblSpanLength_7.Name = "_lblSpanLength_7"
        Me._lblSpanLength_7.Size = New System.Drawing.Size(57, 17)
        Me._lblSpanLength_7.TabIndex = 25
        Me._lblSpanLength_7.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._lblSpanLength_7.Visible = False
        '
        '_lblSpanLength_8
        '
        Me._lblSpanLength_8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblSpanLength_8.Location = New System.Drawing.Point(599, 86)
        Me._lblSpanLength_8.Name = "_lblSpanLength_8"
        Me._lblSpanLength_8.Size = New System.Drawing.Size(57, 17)
        Me._lblSpanLength_8.TabIndex = 26
        Me._lblSpanLength_8.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._lblSpanLength_8.Visible = False
        '
        '_lblSpanLength_9
        '
        Me._lblSpanLength_9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblSpanLength_9.Location = New System.Drawing.Point(656, 86)
        Me._lblSpanLength_9.Name = "_lblSpanLength_9"
        Me._lblSpanLength_9.Size = New System.Drawing.Size(57, 17)
        Me._lblSpanLength_9.TabIndex = 27
        Me._lblSpanLength_9.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._lblSpanLength_9.Visible = False
        '
        '_lblSpanLength_10
        '
        Me._lblSpanLength_10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblSpanLength_10.Location = New System.Drawing.Point(713, 86)
        Me._lblSpanLength_10.Name = "_lblSpanLength_10"
        Me._lblSpanLength_10.Size = New System.Drawing.Size(57, 17)
        Me._lblSpanLength_10.TabIndex = 28
        Me._lblSpanLength_10.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._lblSpanLength_10.Visible = False
        '
        '_lblSlabDepth_0
        '
        Me._lblSlabDepth_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblSlabDepth_0.Location = New System.Drawing.Point(8, 106)
        Me._lblSlabDepth_0.Name = "_lblSlabDepth_0"
        Me._lblSlabDepth_0.Size = New System.Drawing.Size(185, 17)
        Me._lblSlabDepth_0.TabIndex = 29
        Me._lblSlabDepth_0.Text = "Slab depth (mm)"
        '
        '_lblSlabDepth_1
        '
        Me._lblSlabDepth_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblSlabDepth_1.Location = New System.Drawing.Point(200, 106)
        Me._lblSlabDepth_1.Name = "_lblSlabDepth_1"
        Me._lblSlabDepth_1.Size = New System.Drawing.Size(57, 17)
        Me._lblSlabDepth_1.TabIndex = 30
        Me._lblSlabDepth_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._lblSlabDepth_1.Visible = False
        '
        '_lblSlabDepth_2
        '
        Me._lblSlabDepth_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblSlabDepth_2.Location = New System.Drawing.Point(257, 106)
        Me._lblSlabDepth_2.Name = "_lblSlabDepth_2"
        Me._lblSlabDepth_2.Size = New System.Drawing.Size(57, 17)
        Me._lblSlabDepth_2.TabIndex = 31
        Me._lblSlabDepth_2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._lblSlabDepth_2.Visible = False
        '
        '_lblSlabDepth_3
        '
        Me._lblSlabDepth_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblSlabDepth_3.Location = New System.Drawing.Point(314, 106)
        Me._lblSlabDepth_3.Name = "_lblSlabDepth_3"
        Me._lblSlabDepth_3.Size = New System.Drawing.Size(57, 17)
        Me._lblSlabDepth_3.TabIndex = 32
        Me._lblSlabDepth_3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._lblSlabDepth_3.Visible = False
        '
        '_lblSlabDepth_4
        '
        Me._lblSlabDepth_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblSlabDepth_4.Location = New System.Drawing.Point(371, 106)
        Me._lblSlabDepth_4.Name = "_lblSlabDepth_4"
        Me._lblSlabDepth_4.Size = New System.Drawing.Size(57, 17)
        Me._lblSlabDepth_4.TabIndex = 33
        Me._lblSlabDepth_4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._lblSlabDepth_4.Visible = False
        '
        '_lblSlabDepth_5
        '
        Me._lblSlabDepth_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblSlabDepth_5.Location = New System.Drawing.Point(428, 106)
        Me._lblSlabDepth_5.Name = "_lblSlabDepth_5"
        Me._lblSlabDepth_5.Size = New System.Drawing.Size(57, 17)
        Me._lblSlabDepth_5.TabIndex = 34
        Me._lblSlabDepth_5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._lblSlabDepth_5.Visible = False
        '
        '_lblSlabDepth_6
        '
        Me._lblSlabDepth_6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblSlabDepth_6.Location = New System.Drawing.Point(485, 106)
        Me._lblSlabDepth_6.Name = "_lblSlabDepth_6"
        Me._lblSlabDepth_6.Size = New System.Drawing.Size(57, 17)
        Me._lblSlabDepth_6.TabIndex = 35
        Me._lblSlabDepth_6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._lblSlabDepth_6.Visible = False
        '
        '_lblSlabDepth_7
        '
        Me._lblSlabDepth_7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblSlabDepth_7.Location = New System.Drawing.Point(542, 106)
        Me._lblSlabDepth_7.Name = "_lblSlabDepth_7"
        Me._lblSlabDepth_7.Size = New System.Drawing.Size(57, 17)
        Me._lblSlabDepth_7.TabIndex = 36
        Me._lblSlabDepth_7.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._lblSlabDepth_7.Visible = False
        '
        '_lblSlabDepth_8
        '
        Me._lblSlabDepth_8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblSlabDepth_8.Location = New System.Drawing.Point(599, 106)
        Me._lblSlabDepth_8.Name = "_lblSlabDepth_8"
        Me._lblSlabDepth_8.Size = New System.Drawing.Size(57, 17)
        Me._lblSlabDepth_8.TabIndex = 37
        Me._lblSlabDepth_8.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._lblSlabDepth_8.Visible = False
        '
        '_lblSlabDepth_9
        '
        Me._lblSlabDepth_9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblSlabDepth_9.Location = New System.Drawing.Point(656, 106)
        Me._lblSlabDepth_9.Name = "_lblSlabDepth_9"
        Me._lblSlabDepth_9.Size = New System.Drawing.Size(57, 17)
        Me._lblSlabDepth_9.TabIndex = 38
        Me._lblSlabDepth_9.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._lblSlabDepth_9.Visible = False
        '
        '_lblSlabDepth_10
        '
        Me._lblSlabDepth_10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblSlabDepth_10.Location = New System.Drawing.Point(713, 106)
        Me._lblSlabDepth_10.Name = "_lblSlabDepth_10"
        Me._lblSlabDepth_10.Size = New System.Drawing.Size(57, 17)
        Me._lblSlabDepth_10.TabIndex = 39
        Me._lblSlabDepth_10.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._lblSlabDepth_10.Visible = False
        '
        'lblLoadInfo
        '
        Me.lblLoadInfo.BackColor = System.Drawing.Color.Gainsboro
        Me.lblLoadInfo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblLoadInfo.Location = New System.Drawing.Point(8, 130)
        Me.lblLoadInfo.Name = "lblLoadInfo"
        Me.lblLoadInfo.Size = New System.Drawing.Size(185, 17)
        Me.lblLoadInfo.TabIndex = 40
        Me.lblLoadInfo.Text = "LOADING INFORMATION"
        '
        'lblSuperDeadLoad
        '
        Me.lblSuperDeadLoad.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSuperDeadLoad.Location = New System.Drawing.Point(8, 150)
        Me.lblSuperDeadLoad.Name = "lblSuperDeadLoad"
        Me.lblSuperDeadLoad.Size = New System.Drawing.Size(185, 19)
        Me.lblSuperDeadLoad.TabIndex = 41
        Me.lblSuperDeadLoad.Text = "Superimposed dead load (kPa)"
        '
        '_txtSuperDeadLoad_1
        '
        Me._txtSuperDeadLoad_1.Location = New System.Drawing.Point(200, 150)
        Me._txtSuperDeadLoad_1.Name = "_txtSuperDeadLoad_1"
        Me._txtSuperDeadLoad_1.Size = New System.Drawing.Size(57, 19)
        Me._txtSuperDeadLoad_1.TabIndex = 42
        Me._txtSuperDeadLoad_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtSuperDeadLoad_1.Visible = False
        '
        '_txtSuperDeadLoad_2
        '
        Me._txtSuperDeadLoad_2.Location = New System.Drawing.Point(257, 150)
        Me._txtSuperDeadLoad_2.Name = "_txtSuperDeadLoad_2"
        Me._txtSuperDeadLoad_2.Size = New System.Drawing.Size(57, 19)
        Me._txtSuperDeadLoad_2.TabIndex = 43
        Me._txtSuperDeadLoad_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtSuperDeadLoad_2.Visible = False
        '
        '_txtSuperDeadLoad_3
        '
        Me._txtSuperDeadLoad_3.Location = New System.Drawing.Point(314, 150)
        Me._txtSuperDeadLoad_3.Name = "_txtSuperDeadLoad_3"
        Me._txtSuperDeadLoad_3.Size = New System.Drawing.Size(57, 19)
        Me._txtSuperDeadLoad_3.TabIndex = 44
        Me._txtSuperDeadLoad_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtSuperDeadLoad_3.Visible = False
        '
        '_txtSuperDeadLoad_4
        '
        Me._txtSuperDeadLoad_4.Location = New System.Drawing.Point(371, 150)
        Me._txtSuperDeadLoad_4.Name = "_txtSuperDeadLoad_4"
        Me._txtSuperDeadLoad_4.Size = New System.Drawing.Size(57, 19)
        Me._txtSuperDeadLoad_4.TabIndex = 45
        Me._txtSuperDeadLoad_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtSuperDeadLoad_4.Visible = False
        '
        '_txtSuperDeadLoad_5
        '
        Me._txtSuperDeadLoad_5.Location = New System.Drawing.Point(428, 150)
        Me._txtSuperDeadLoad_5.Name = "_txtSuperDeadLoad_5"
        Me._txtSuperDeadLoad_5.Size = New System.Drawing.Size(57, 19)
        Me._txtSuperDeadLoad_5.TabIndex = 46
        Me._txtSuperDeadLoad_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtSuperDeadLoad_5.Visible = False
        '
        '_txtSuperDeadLoad_6
        '
        Me._txtSuperDeadLoad_6.Location = New System.Drawing.Point(485, 150)
        Me._txtSuperDeadLoad_6.Name = "_txtSuperDeadLoad_6"
        Me._txtSuperDeadLoad_6.Size = New System.Drawing.Size(57, 19)
        Me._txtSuperDeadLoad_6.TabIndex = 47
        Me._txtSuperDeadLoad_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtSuperDeadLoad_6.Visible = False
        '
        '_txtSuperDeadLoad_7
        '
        Me._txtSuperDeadLoad_7.Location = New System.Drawing.Point(542, 150)
        Me._txtSuperDeadLoad_7.Name = "_txtSuperDeadLoad_7"
        Me._txtSuperDeadLoad_7.Size = New System.Drawing.Size(57, 19)
        Me._txtSuperDeadLoad_7.TabIndex = 48
        Me._txtSuperDeadLoad_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtSuperDeadLoad_7.Visible = False
        '
        '_txtSuperDeadLoad_8
        '
        Me._txtSuperDeadLoad_8.Location = New System.Drawing.Point(599, 150)
        Me._txtSuperDeadLoad_8.Name = "_txtSuperDeadLoad_8"
        Me._txtSuperDeadLoad_8.Size = New System.Drawing.Size(57, 19)
        Me._txtSuperDeadLoad_8.TabIndex = 49
        Me._txtSuperDeadLoad_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtSuperDeadLoad_8.Visible = False
        '
        '_txtSuperDeadLoad_9
        '
        Me._txtSuperDeadLoad_9.Location = New System.Drawing.Point(656, 150)
        Me._txtSuperDeadLoad_9.Name = "_txtSuperDeadLoad_9"
        Me._txtSuperDeadLoad_9.Size = New System.Drawing.Size(57, 19)
        Me._txtSuperDeadLoad_9.TabIndex = 50
        Me._txtSuperDeadLoad_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtSuperDeadLoad_9.Visible = False
        '
        '_txtSuperDeadLoad_10
        '
        Me._txtSuperDeadLoad_10.Location = New System.Drawing.Point(713, 150)
        Me._txtSuperDeadLoad_10.Name = "_txtSuperDeadLoad_10"
        Me._txtSuperDeadLoad_10.Size = New System.Drawing.Size(57, 19)
        Me._txtSuperDeadLoad_10.TabIndex = 51
        Me._txtSuperDeadLoad_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtSuperDeadLoad_10.Visible = False
        '
        'lblImposedLoad
        '
        Me.lblImposedLoad.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblImposedLoad.Location = New System.Drawing.Point(8, 172)
        Me.lblImposedLoad.Name = "lblImposedLoad"
        Me.lblImposedLoad.Size = New System.Drawing.Size(185, 19)
        Me.lblImposedLoad.TabIndex = 52
        Me.lblImposedLoad.Text = "Imposed (live) load (kPa)"
        '
        '_txtImposedLoad_1
        '
        Me._txtImposedLoad_1.Location = New System.Drawing.Point(200, 172)
        Me._txtImposedLoad_1.Name = "_txtImposedLoad_1"
        Me._txtImposedLoad_1.Size = New System.Drawing.Size(57, 19)
        Me._txtImposedLoad_1.TabIndex = 53
        Me._txtImposedLoad_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtImposedLoad_1.Visible = False
        '
        '_txtImposedLoad_2
        '
        Me._txtImposedLoad_2.Location = New System.Drawing.Point(257, 172)
        Me._txtImposedLoad_2.Name = "_txtImposedLoad_2"
        Me._txtImposedLoad_2.Size = New System.Drawing.Size(57, 19)
        Me._txtImposedLoad_2.TabIndex = 54
        Me._txtImposedLoad_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtImposedLoad_2.Visible = False
        '
        '_txtImposedLoad_3
        '
        Me._txtImposedLoad_3.Location = New System.Drawing.Point(314, 172)
        Me._txtImposedLoad_3.Name = "_txtImposedLoad_3"
        Me._txtImposedLoad_3.Size = New System.Drawing.Size(57, 19)
        Me._txtImposedLoad_3.TabIndex = 55
        Me._txtImposedLoad_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtImposedLoad_3.Visible = False
        '
        '_txtImposedLoad_4
        '
        Me._txtImposedLoad_4.Location = New System.Drawing.Point(371, 172)
        Me._txtImposedLoad_4.Name = "_txtImposedLoad_4"
        Me._txtImposedLoad_4.Size = New System.Drawing.Size(57, 19)
        Me._txtImposedLoad_4.TabIndex = 56
        Me._txtImposedLoad_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtImposedLoad_4.Visible = False
        '
        '_txtImposedLoad_5
        '
        Me._txtImposedLoad_5.Location = New System.Drawing.Point(428, 172)
        Me._txtImposedLoad_5.Name = "_txtImposedLoad_5"
        Me._txtImposedLoad_5.Size = New System.Drawing.Size(57, 19)
        Me._txtImposedLoad_5.TabIndex = 57
        Me._txtImposedLoad_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtImposedLoad_5.Visible = False
        '
        '_txtImposedLoad_6
        '
        Me._txtImposedLoad_6.Location = New System.Drawing.Point(485, 172)
        Me._txtImposedLoad_6.Name = "_txtImposedLoad_6"
        Me._txtImposedLoad_6.Size = New System.Drawing.Size(57, 19)
        Me._txtImposedLoad_6.TabIndex = 58
        Me._txtImposedLoad_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtImposedLoad_6.Visible = False
        '
        '_txtImposedLoad_7
        '
        Me._txtImposedLoad_7.Location = New System.Drawing.Point(542, 172)
        Me._txtImposedLoad_7.Name = "_txtImposedLoad_7"
        Me._txtImposedLoad_7.Size = New System.Drawing.Size(57, 19)
        Me._txtImposedLoad_7.TabIndex = 59
        Me._txtImposedLoad_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtImposedLoad_7.Visible = False
        '
        '_txtImposedLoad_8
        '
        Me._txtImposedLoad_8.Location = New System.Drawing.Point(599, 172)
        Me._txtImposedLoad_8.Name = "_txtImposedLoad_8"
        Me._txtImposedLoad_8.Size = New System.Drawing.Size(57, 19)
        Me._txtImposedLoad_8.TabIndex = 60
        Me._txtImposedLoad_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtImposedLoad_8.Visible = False
        '
        '_txtImposedLoad_9
        '
        Me._txtImposedLoad_9.Location = New System.Drawing.Point(656, 172)
        Me._txtImposedLoad_9.Name = "_txtImposedLoad_9"
        Me._txtImposedLoad_9.Size = New System.Drawing.Size(57, 19)
        Me._txtImposedLoad_9.TabIndex = 61
        Me._txtImposedLoad_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtImposedLoad_9.Visible = False
        '
        '_txtImposedLoad_10
        '
        Me._txtImposedLoad_10.Location = New System.Drawing.Point(713, 172)
        Me._txtImposedLoad_10.Name = "_txtImposedLoad_10"
        Me._txtImposedLoad_10.Size = New System.Drawing.Size(57, 19)
        Me._txtImposedLoad_10.TabIndex = 62
        Me._txtImposedLoad_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtImposedLoad_10.Visible = False
        '
        'lblConcInfo
        '
        Me.lblConcInfo.BackColor = System.Drawing.Color.Gainsboro
        Me.lblConcInfo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblConcInfo.Location = New System.Drawing.Point(8, 196)
        Me.lblConcInfo.Name = "lblConcInfo"
        Me.lblConcInfo.Size = New System.Drawing.Size(185, 17)
        Me.lblConcInfo.TabIndex = 63
        Me.lblConcInfo.Text = "CONCRETE INFORMATION"
        '
        'lblConcStrength
        '
        Me.lblConcStrength.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblConcStrength.Location = New System.Drawing.Point(8, 216)
        Me.lblConcStrength.Name = "lblConcStrength"
        Me.lblConcStrength.Size = New System.Drawing.Size(185, 19)
        Me.lblConcStrength.TabIndex = 64
        Me.lblConcStrength.Text = "Compressive strength (MPa)"
        '
        '_txtConcStrength_1
        '
        Me._txtConcStrength_1.Location = New System.Drawing.Point(200, 216)
        Me._txtConcStrength_1.Name = "_txtConcStrength_1"
        Me._txtConcStrength_1.Size = New System.Drawing.Size(57, 19)
        Me._txtConcStrength_1.TabIndex = 65
        Me._txtConcStrength_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtConcStrength_1.Visible = False
        '
        '_txtConcStrength_2
        '
        Me._txtConcStrength_2.Location = New System.Drawing.Point(257, 216)
        Me._txtConcStrength_2.Name = "_txtConcStrength_2"
        Me._txtConcStrength_2.Size = New System.Drawing.Size(57, 19)
        Me._txtConcStrength_2.TabIndex = 66
        Me._txtConcStrength_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtConcStrength_2.Visible = False
        '
        '_txtConcStrength_3
        '
        Me._txtConcStrength_3.Location = New System.Drawing.Point(314, 216)
        Me._txtConcStrength_3.Name = "_txtConcStrength_3"
        Me._txtConcStrength_3.Size = New System.Drawing.Size(57, 19)
        Me._txtConcStrength_3.TabIndex = 67
        Me._txtConcStrength_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtConcStrength_3.Visible = False
        '
        '_txtConcStrength_4
        '
        Me._txtConcStrength_4.Location = New System.Drawing.Point(371, 216)
        Me._txtConcStrength_4.Name = "_txtConcStrength_4"
        Me._txtConcStrength_4.Size = New System.Drawing.Size(57, 19)
        Me._txtConcStrength_4.TabIndex = 68
        Me._txtConcStrength_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtConcStrength_4.Visible = False
        '
        '_txtConcStrength_5
        '
        Me._txtConcStrength_5.Location = New System.Drawing.Point(428, 216)
        Me._txtConcStrength_5.Name = "_txtConcStrength_5"
        Me._txtConcStrength_5.Size = New System.Drawing.Size(57, 19)
        Me._txtConcStrength_5.TabIndex = 69
        Me._txtConcStrength_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtConcStrength_5.Visible = False
        '
        '_txtConcStrength_6
        '
        Me._txtConcStrength_6.Location = New System.Drawing.Point(485, 216)
        Me._txtConcStrength_6.Name = "_txtConcStrength_6"
        Me._txtConcStrength_6.Size = New System.Drawing.Size(57, 19)
        Me._txtConcStrength_6.TabIndex = 70
        Me._txtConcStrength_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtConcStrength_6.Visible = False
        '
        '_txtConcStrength_7
        '
        Me._txtConcStrength_7.Location = New System.Drawing.Point(542, 216)
        Me._txtConcStrength_7.Name = "_txtConcStrength_7"
        Me._txtConcStrength_7.Size = New System.Drawing.Size(57, 19)
        Me._txtConcStrength_7.TabIndex = 71
        Me._txtConcStrength_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtConcStrength_7.Visible = False
        '
        '_txtConcStrength_8
        '
        Me._txtConcStrength_8.Location = New System.Drawing.Point(599, 216)
        Me._txtConcStrength_8.Name = "_txtConcStrength_8"
        Me._txtConcStrength_8.Size = New System.Drawing.Size(57, 19)
        Me._txtConcStrength_8.TabIndex = 72
        Me._txtConcStrength_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtConcStrength_8.Visible = False
        '
        '_txtConcStrength_9
        '
        Me._txtConcStrength_9.Location = New System.Drawing.Point(656, 216)
        Me._txtConcStrength_9.Name = "_txtConcStrength_9"
        Me._txtConcStrength_9.Size = New System.Drawing.Size(57, 19)
        Me._txtConcStrength_9.TabIndex = 73
        Me._txtConcStrength_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtConcStrength_9.Visible = False
        '
        '_txtConcStrength_10
        '
        Me._txtConcStrength_10.Location = New System.Drawing.Point(713, 216)
        Me._txtConcStrength_10.Name = "_txtConcStrength_10"
        Me._txtConcStrength_10.Size = New System.Drawing.Size(57, 19)
        Me._txtConcStrength_10.TabIndex = 74
        Me._txtConcStrength_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtConcStrength_10.Visible = False
        '
        'lblOtherInfo
        '
        Me.lblOtherInfo.BackColor = System.Drawing.Color.Gainsboro
        Me.lblOtherInfo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblOtherInfo.Location = New System.Drawing.Point(8, 240)
        Me.lblOtherInfo.Name = "lblOtherInfo"
        Me.lblOtherInfo.Size = New System.Drawing.Size(185, 17)
        Me.lblOtherInfo.TabIndex = 75
        Me.lblOtherInfo.Text = "OTHER INFORMATION"
        '
        'lblShortTermFac
        '
        Me.lblShortTermFac.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblShortTermFac.Location = New System.Drawing.Point(8, 260)
        Me.lblShortTermFac.Name = "lblShortTermFac"
        Me.lblShortTermFac.Size = New System.Drawing.Size(185, 19)
        Me.lblShortTermFac.TabIndex = 76
        Me.lblShortTermFac.Text = "Short term live load factor"
        '
        '_txtShortTermFac_1
        '
        Me._txtShortTermFac_1.Location = New System.Drawing.Point(200, 260)
        Me._txtShortTermFac_1.Name = "_txtShortTermFac_1"
        Me._txtShortTermFac_1.Size = New System.Drawing.Size(57, 19)
        Me._txtShortTermFac_1.TabIndex = 77
        Me._txtShortTermFac_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtShortTermFac_1.Visible = False
        '
        '_txtShortTermFac_2
        '
        Me._txtShortTermFac_2.Location = New System.Drawing.Point(257, 260)
        Me._txtShortTermFac_2.Name = "_txtShortTermFac_2"
        Me._txtShortTermFac_2.Size = New System.Drawing.Size(57, 19)
        Me._txtShortTermFac_2.TabIndex = 78
        Me._txtShortTermFac_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtShortTermFac_2.Visible = False
        '
        '_txtShortTermFac_3
        '
        Me._txtShortTermFac_3.Location = New System.Drawing.Point(314, 260)
        Me._txtShortTermFac_3.Name = "_txtShortTermFac_3"
        Me._txtShortTermFac_3.Size = New System.Drawing.Size(57, 19)
        Me._txtShortTermFac_3.TabIndex = 79
        Me._txtShortTermFac_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtShortTermFac_3.Visible = False
        '
        '_txtShortTermFac_4
        '
        Me._txtShortTermFac_4.Location = New System.Drawing.Point(371, 260)
        Me._txtShortTermFac_4.Name = "_txtShortTermFac_4"
        Me._txtShortTermFac_4.Size = New System.Drawing.Size(57, 19)
        Me._txtShortTermFac_4.TabIndex = 80
        Me._txtShortTermFac_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtShortTermFac_4.Visible = False
        '
        '_txtShortTermFac_5
        '
        Me._txtShortTermFac_5.Location = New System.Drawing.Point(428, 260)
        Me._txtShortTermFac_5.Name = "_txtShortTermFac_5"
        Me._txtShortTermFac_5.Size = New System.Drawing.Size(57, 19)
        Me._txtShortTermFac_5.TabIndex = 81
        Me._txtShortTermFac_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtShortTermFac_5.Visible = False
        '
        '_txtShortTermFac_6
        '
        Me._txtShortTermFac_6.Location = New System.Drawing.Point(485, 260)
        Me._txtShortTermFac_6.Name = "_txtShortTermFac_6"
        Me._txtShortTermFac_6.Size = New System.Drawing.Size(57, 19)
        Me._txtShortTermFac_6.TabIndex = 82
        Me._txtShortTermFac_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtShortTermFac_6.Visible = False
        '
        '_txtShortTermFac_7
        '
        Me._txtShortTermFac_7.Location = New System.Drawing.Point(542, 260)
        Me._txtShortTermFac_7.Name = "_txtShortTermFac_7"
        Me._txtShortTermFac_7.Size = New System.Drawing.Size(57, 19)
        Me._txtShortTermFac_7.TabIndex = 83
        Me._txtShortTermFac_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtShortTermFac_7.Visible = False
        '
        '_txtShortTermFac_8
        '
        Me._txtShortTermFac_8.Location = New System.Drawing.Point(599, 260)
        Me._txtShortTermFac_8.Name = "_txtShortTermFac_8"
        Me._txtShortTermFac_8.Size = New System.Drawing.Size(57, 19)
        Me._txtShortTermFac_8.TabIndex = 84
        Me._txtShortTermFac_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtShortTermFac_8.Visible = False
        '
        '_txtShortTermFac_9
        '
        Me._txtShortTermFac_9.Location = New System.Drawing.Point(656, 260)
        Me._txtShortTermFac_9.Name = "_txtShortTermFac_9"
        Me._txtShortTermFac_9.Size = New System.Drawing.Size(57, 19)
        Me._txtShortTermFac_9.TabIndex = 85
        Me._txtShortTermFac_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtShortTermFac_9.Visible = False
        '
        '_txtShortTermFac_10
        '
        Me._txtShortTermFac_10.Location = New System.Drawing.Point(713, 260)
        Me._txtShortTermFac_10.Name = "_txtShortTermFac_10"
        Me._txtShortTermFac_10.Size = New System.Drawing.Size(57, 19)
        Me._txtShortTermFac_10.TabIndex = 86
        Me._txtShortTermFac_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtShortTermFac_10.Visible = False
        '
        'lblLongTermFac
        '
        Me.lblLongTermFac.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblLongTermFac.Location = New System.Drawing.Point(8, 282)
        Me.lblLongTermFac.Name = "lblLongTermFac"
        Me.lblLongTermFac.Size = New System.Drawing.Size(185, 19)
        Me.lblLongTermFac.TabIndex = 87
        Me.lblLongTermFac.Text = "Long term live load factor"
        '
        '_txtLongTermFac_1
        '
        Me._txtLongTermFac_1.Location = New System.Drawing.Point(200, 282)
        Me._txtLongTermFac_1.Name = "_txtLongTermFac_1"
        Me._txtLongTermFac_1.Size = New System.Drawing.Size(57, 19)
        Me._txtLongTermFac_1.TabIndex = 88
        Me._txtLongTermFac_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtLongTermFac_1.Visible = False
        '
        '_txtLongTermFac_2
        '
        Me._txtLongTermFac_2.Location = New System.Drawing.Point(257, 282)
        Me._txtLongTermFac_2.Name = "_txtLongTermFac_2"
        Me._txtLongTermFac_2.Size = New System.Drawing.Size(57, 19)
        Me._txtLongTermFac_2.TabIndex = 89
        Me._txtLongTermFac_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtLongTermFac_2.Visible = False
        '
        '_txtLongTermFac_3
        '
        Me._txtLongTermFac_3.Location = New System.Drawing.Point(314, 282)
        Me._txtLongTermFac_3.Name = "_txtLongTermFac_3"
        Me._txtLongTermFac_3.Size = New System.Drawing.Size(57, 19)
        Me._txtLongTermFac_3.TabIndex = 90
        Me._txtLongTermFac_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtLongTermFac_3.Visible = False
        '
        '_txtLongTermFac_4
        '
        Me._txtLongTermFac_4.Location = New System.Drawing.Point(371, 282)
        Me._txtLongTermFac_4.Name = "_txtLongTermFac_4"
        Me._txtLongTermFac_4.Size = New System.Drawing.Size(57, 19)
        Me._txtLongTermFac_4.TabIndex = 91
        Me._txtLongTermFac_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtLongTermFac_4.Visible = False
        '
        '_txtLongTermFac_5
        '
        Me._txtLongTermFac_5.Location = New System.Drawing.Point(428, 282)
        Me._txtLongTermFac_5.Name = "_txtLongTermFac_5"
        Me._txtLongTermFac_5.Size = New System.Drawing.Size(57, 19)
        Me._txtLongTermFac_5.TabIndex = 92
        Me._txtLongTermFac_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtLongTermFac_5.Visible = False
        '
        '_txtLongTermFac_6
        '
        Me._txtLongTermFac_6.Location = New System.Drawing.Point(485, 282)
        Me._txtLongTermFac_6.Name = "_txtLongTermFac_6"
        Me._txtLongTermFac_6.Size = New System.Drawing.Size(57, 19)
        Me._txtLongTermFac_6.TabIndex = 93
        Me._txtLongTermFac_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtLongTermFac_6.Visible = False
        '
        '_txtLongTermFac_7
        '
        Me._txtLongTermFac_7.Location = New System.Drawing.Point(542, 282)
        Me._txtLongTermFac_7.Name = "_txtLongTermFac_7"
        Me._txtLongTermFac_7.Size = New System.Drawing.Size(57, 19)
        Me._txtLongTermFac_7.TabIndex = 94
        Me._txtLongTermFac_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtLongTermFac_7.Visible = False
        '
        '_txtLongTermFac_8
        '
        Me._txtLongTermFac_8.Location = New System.Drawing.Point(599, 282)
        Me._txtLongTermFac_8.Name = "_txtLongTermFac_8"
        Me._txtLongTermFac_8.Size = New System.Drawing.Size(57, 19)
        Me._txtLongTermFac_8.TabIndex = 95
        Me._txtLongTermFac_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtLongTermFac_8.Visible = False
        '
        '_txtLongTermFac_9
        '
        Me._txtLongTermFac_9.Location = New System.Drawing.Point(656, 282)
        Me._txtLongTermFac_9.Name = "_txtLongTermFac_9"
        Me._txtLongTermFac_9.Size = New System.Drawing.Size(57, 19)
        Me._txtLongTermFac_9.TabIndex = 96
        Me._txtLongTermFac_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtLongTermFac_9.Visible = False
        '
        '_txtLongTermFac_10
        '
        Me._txtLongTermFac_10.Location = New System.Drawing.Point(713, 282)
        Me._txtLongTermFac_10.Name = "_txtLongTermFac_10"
        Me._txtLongTermFac_10.Size = New System.Drawing.Size(57, 19)
        Me._txtLongTermFac_10.TabIndex = 97
        Me._txtLongTermFac_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtLongTermFac_10.Visible = False
        '
        'lblkcs
        '
        Me.lblkcs.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblkcs.Location = New System.Drawing.Point(8, 304)
        Me.lblkcs.Name = "lblkcs"
        Me.lblkcs.Size = New System.Drawing.Size(185, 19)
        Me.lblkcs.TabIndex = 98
        Me.lblkcs.Text = "Factor for creep and shrinkage kcs"
        '
        '_txtkcs_1
        '
        Me._txtkcs_1.Location = New System.Drawing.Point(200, 304)
        Me._txtkcs_1.Name = "_txtkcs_1"
        Me._txtkcs_1.Size = New System.Drawing.Size(57, 19)
        Me._txtkcs_1.TabIndex = 99
        Me._txtkcs_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtkcs_1.Visible = False
        '
        '_txtkcs_2
        '
        Me._txtkcs_2.Location = New System.Drawing.Point(257, 304)
        Me._txtkcs_2.Name = "_txtkcs_2"
        Me._txtkcs_2.Size = New System.Drawing.Size(57, 19)
        Me._txtkcs_2.TabIndex = 100
        Me._txtkcs_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtkcs_2.Visible = False
        '
        '_txtkcs_3
        '
        Me._txtkcs_3.Location = New System.Drawing.Point(314, 304)
        Me._txtkcs_3.Name = "_txtkcs_3"
        Me._txtkcs_3.Size = New System.Drawing.Size(57, 19)
        Me._txtkcs_3.TabIndex = 101
        Me._txtkcs_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtkcs_3.Visible = False
        '
        '_txtkcs_4
        '
        Me._txtkcs_4.Location = New System.Drawing.Point(371, 304)
        Me._txtkcs_4.Name = "_txtkcs_4"
        Me._txtkcs_4.Size = New System.Drawing.Size(57, 19)
        Me._txtkcs_4.TabIndex = 102
        Me._txtkcs_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtkcs_4.Visible = False
        '
        '_txtkcs_5
        '
        Me._txtkcs_5.Location = New System.Drawing.Point(428, 304)
        Me._txtkcs_5.Name = "_txtkcs_5"
        Me._txtkcs_5.Size = New System.Drawing.Size(57, 19)
        Me._txtkcs_5.TabIndex = 103
        Me._txtkcs_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtkcs_5.Visible = False
        '
        '_txtkcs_6
        '
        Me._txtkcs_6.Location = New System.Drawing.Point(485, 304)
        Me._txtkcs_6.Name = "_txtkcs_6"
        Me._txtkcs_6.Size = New System.Drawing.Size(57, 19)
        Me._txtkcs_6.TabIndex = 104
        Me._txtkcs_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtkcs_6.Visible = False
        '
        '_txtkcs_7
        '
        Me._txtkcs_7.Location = New System.Drawing.Point(542, 304)
        Me._txtkcs_7.Name = "_txtkcs_7"
        Me._txtkcs_7.Size = New System.Drawing.Size(57, 19)
        Me._txtkcs_7.TabIndex = 105
        Me._txtkcs_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtkcs_7.Visible = False
        '
        '_txtkcs_8
        '
        Me._txtkcs_8.Location = New System.Drawing.Point(599, 304)
        Me._txtkcs_8.Name = "_txtkcs_8"
        Me._txtkcs_8.Size = New System.Drawing.Size(57, 19)
        Me._txtkcs_8.TabIndex = 106
        Me._txtkcs_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtkcs_8.Visible = False
        '
        '_txtkcs_9
        '
        Me._txtkcs_9.Location = New System.Drawing.Point(656, 304)
        Me._txtkcs_9.Name = "_txtkcs_9"
        Me._txtkcs_9.Size = New System.Drawing.Size(57, 19)
        Me._txtkcs_9.TabIndex = 107
        Me._txtkcs_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtkcs_9.Visible = False
        '
        '_txtkcs_10
        '
        Me._txtkcs_10.Location = New System.Drawing.Point(713, 304)
        Me._txtkcs_10.Name = "_txtkcs_10"
        Me._txtkcs_10.Size = New System.Drawing.Size(57, 19)
        Me._txtkcs_10.TabIndex = 108
        Me._txtkcs_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtkcs_10.Visible = False
        '
        'lblCombFac
        '
        Me.lblCombFac.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCombFac.Location = New System.Drawing.Point(8, 326)
        Me.lblCombFac.Name = "lblCombFac"
        Me.lblCombFac.Size = New System.Drawing.Size(185, 19)
        Me.lblCombFac.TabIndex = 109
        Me.lblCombFac.Text = "Combination load factor"
        '
        '_txtCombFac_1
        '
        Me._txtCombFac_1.Location = New System.Drawing.Point(200, 326)
        Me._txtCombFac_1.Name = "_txtCombFac_1"
        Me._txtCombFac_1.Size = New System.Drawing.Size(57, 19)
        Me._txtCombFac_1.TabIndex = 110
        Me._txtCombFac_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtCombFac_1.Visible = False
        '
        '_txtCombFac_2
        '
        Me._txtCombFac_2.Location = New System.Drawing.Point(257, 326)
        Me._txtCombFac_2.Name = "_txtCombFac_2"
        Me._txtCombFac_2.Size = New System.Drawing.Size(57, 19)
        Me._txtCombFac_2.TabIndex = 111
        Me._txtCombFac_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtCombFac_2.Visible = False
        '
        '_txtCombFac_3
        '
        Me._txtCombFac_3.Location = New System.Drawing.Point(314, 326)
        Me._txtCombFac_3.Name = "_txtCombFac_3"
        Me._txtCombFac_3.Size = New System.Drawing.Size(57, 19)
        Me._txtCombFac_3.TabIndex = 112
        Me._txtCombFac_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtCombFac_3.Visible = False
        '
        '_txtCombFac_4
        '
        Me._txtCombFac_4.Location = New System.Drawing.Point(371, 326)
        Me._txtCombFac_4.Name = "_txtCombFac_4"
        Me._txtCombFac_4.Size = New System.Drawing.Size(57, 19)
        Me._txtCombFac_4.TabIndex = 113
        Me._txtCombFac_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtCombFac_4.Visible = False
        '
        '_txtCombFac_5
        '
        Me._txtCombFac_5.Location = New System.Drawing.Point(428, 326)
        Me._txtCombFac_5.Name = "_txtCombFac_5"
        Me._txtCombFac_5.Size = New System.Drawing.Size(57, 19)
        Me._txtCombFac_5.TabIndex = 114
        Me._txtCombFac_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtCombFac_5.Visible = False
        '
        '_txtCombFac_6
        '
        Me._txtCombFac_6.Location = New System.Drawing.Point(485, 326)
        Me._txtCombFac_6.Name = "_txtCombFac_6"
        Me._txtCombFac_6.Size = New System.Drawing.Size(57, 19)
        Me._txtCombFac_6.TabIndex = 115
        Me._txtCombFac_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtCombFac_6.Visible = False
        '
        '_txtCombFac_7
        '
        Me._txtCombFac_7.Location = New System.Drawing.Point(542, 326)
        Me._txtCombFac_7.Name = "_txtCombFac_7"
        Me._txtCombFac_7.Size = New System.Drawing.Size(57, 19)
        Me._txtCombFac_7.TabIndex = 116
        Me._txtCombFac_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtCombFac_7.Visible = False
        '
        '_txtCombFac_8
        '
        Me._txtCombFac_8.Location = New System.Drawing.Point(599, 326)
        Me._txtCombFac_8.Name = "_txtCombFac_8"
        Me._txtCombFac_8.Size = New System.Drawing.Size(57, 19)
        Me._txtCombFac_8.TabIndex = 117
        Me._txtCombFac_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtCombFac_8.Visible = False
        '
        '_txtCombFac_9
        '
        Me._txtCombFac_9.Location = New System.Drawing.Point(656, 326)
        Me._txtCombFac_9.Name = "_txtCombFac_9"
        Me._txtCombFac_9.Size = New System.Drawing.Size(57, 19)
        Me._txtCombFac_9.TabIndex = 118
        Me._txtCombFac_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtCombFac_9.Visible = False
        '
        '_txtCombFac_10
        '
        Me._txtCombFac_10.Location = New System.Drawing.Point(713, 326)
        Me._txtCombFac_10.Name = "_txtCombFac_10"
        Me._txtCombFac_10.Size = New System.Drawing.Size(57, 19)
        Me._txtCombFac_10.TabIndex = 119
        Me._txtCombFac_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtCombFac_10.Visible = False
        '
        'lblMeshSize
        '
        Me.lblMeshSize.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMeshSize.Location = New System.Drawing.Point(8, 350)
        Me.lblMeshSize.Name = "lblMeshSize"
        Me.lblMeshSize.Size = New System.Drawing.Size(185, 21)
        Me.lblMeshSize.TabIndex = 120
        Me.lblMeshSize.Text = "Crack control mesh size"
        Me.lblMeshSize.Visible = False
        '
        '_cmbMeshSpan_1
        '
        Me._cmbMeshSpan_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbMeshSpan_1.DropDownWidth = 100
        Me._cmbMeshSpan_1.Location = New System.Drawing.Point(200, 350)
        Me._cmbMeshSpan_1.Name = "_cmbMeshSpan_1"
        Me._cmbMeshSpan_1.Size = New System.Drawing.Size(57, 22)
        Me._cmbMeshSpan_1.TabIndex = 121
        Me._cmbMeshSpan_1.Visible = False
        '
        '_cmbMeshSpan_2
        '
        Me._cmbMeshSpan_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbMeshSpan_2.DropDownWidth = 100
        Me._cmbMeshSpan_2.Location = New System.Drawing.Point(257, 350)
        Me._cmbMeshSpan_2.Name = "_cmbMeshSpan_2"
        Me._cmbMeshSpan_2.Size = New System.Drawing.Size(57, 22)
        Me._cmbMeshSpan_2.TabIndex = 122
        Me._cmbMeshSpan_2.Visible = False
        '
        '_cmbMeshSpan_3
        '
        Me._cmbMeshSpan_3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbMeshSpan_3.DropDownWidth = 100
        Me._cmbMeshSpan_3.Location = New System.Drawing.Point(314, 350)
        Me._cmbMeshSpan_3.Name = "_cmbMeshSpan_3"
        Me._cmbMeshSpan_3.Size = New System.Drawing.Size(57, 22)
        Me._cmbMeshSpan_3.TabIndex = 123
        Me._cmbMeshSpan_3.Visible = False
        '
        '_cmbMeshSpan_4
        '
        Me._cmbMeshSpan_4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbMeshSpan_4.DropDownWidth = 100
        Me._cmbMeshSpan_4.Location = New System.Drawing.Point(371, 350)
        Me._cmbMeshSpan_4.Name = "_cmbMeshSpan_4"
        Me._cmbMeshSpan_4.Size = New System.Drawing.Size(57, 22)
        Me._cmbMeshSpan_4.TabIndex = 124
        Me._cmbMeshSpan_4.Visible = False
        '
        '_cmbMeshSpan_5
        '
        Me._cmbMeshSpan_5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbMeshSpan_5.DropDownWidth = 100
        Me._cmbMeshSpan_5.Location = New System.Drawing.Point(428, 350)
        Me._cmbMeshSpan_5.Name = "_cmbMeshSpan_5"
        Me._cmbMeshSpan_5.Size = New System.Drawing.Size(57, 22)
        Me._cmbMeshSpan_5.TabIndex = 125
        Me._cmbMeshSpan_5.Visible = False
        '
        '_cmbMeshSpan_6
        '
        Me._cmbMeshSpan_6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbMeshSpan_6.DropDownWidth = 100
        Me._cmbMeshSpan_6.Location = New System.Drawing.Point(485, 350)
        Me._cmbMeshSpan_6.Name = "_cmbMeshSpan_6"
        Me._cmbMeshSpan_6.Size = New System.Drawing.Size(57, 22)
        Me._cmbMeshSpan_6.TabIndex = 126
        Me._cmbMeshSpan_6.Visible = False
        '
        '_cmbMeshSpan_7
        '
        Me._cmbMeshSpan_7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbMeshSpan_7.DropDownWidth = 100
        Me._cmbMeshSpan_7.Location = New System.Drawing.Point(542, 350)
        Me._cmbMeshSpan_7.Name = "_cmbMeshSpan_7"
        Me._cmbMeshSpan_7.Size = New System.Drawing.Size(57, 22)
        Me._cmbMeshSpan_7.TabIndex = 127
        Me._cmbMeshSpan_7.Visible = False
        '
        '_cmbMeshSpan_8
        '
        Me._cmbMeshSpan_8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbMeshSpan_8.DropDownWidth = 100
        Me._cmbMeshSpan_8.Location = New System.Drawing.Point(599, 350)
        Me._cmbMeshSpan_8.Name = "_cmbMeshSpan_8"
        Me._cmbMeshSpan_8.Size = New System.Drawing.Size(57, 22)
        Me._cmbMeshSpan_8.TabIndex = 128
        Me._cmbMeshSpan_8.Visible = False
        '
        '_cmbMeshSpan_9
        '
        Me._cmbMeshSpan_9.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbMeshSpan_9.DropDownWidth = 100
        Me._cmbMeshSpan_9.Location = New System.Drawing.Point(656, 350)
        Me._cmbMeshSpan_9.Name = "_cmbMeshSpan_9"
        Me._cmbMeshSpan_9.Size = New System.Drawing.Size(57, 22)
        Me._cmbMeshSpan_9.TabIndex = 129
        Me._cmbMeshSpan_9.Visible = False
        '
        '_cmbMeshSpan_10
        '
        Me._cmbMeshSpan_10.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbMeshSpan_10.DropDownWidth = 100
        Me._cmbMeshSpan_10.Location = New System.Drawing.Point(713, 350)
        Me._cmbMeshSpan_10.Name = "_cmbMeshSpan_10"
        Me._cmbMeshSpan_10.Size = New System.Drawing.Size(57, 22)
        Me._cmbMeshSpan_10.TabIndex = 130
        Me._cmbMeshSpan_10.Visible = False
        '
        'lblDefInfo
        '
        Me.lblDefInfo.BackColor = System.Drawing.Color.Gainsboro
        Me.lblDefInfo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDefInfo.Location = New System.Drawing.Point(8, 388)
        Me.lblDefInfo.Name = "lblDefInfo"
        Me.lblDefInfo.Size = New System.Drawing.Size(185, 17)
        Me.lblDefInfo.TabIndex = 131
        Me.lblDefInfo.Text = "DEFLECTION INFORMATION"
        '
        'lblSlabDefCriterion
        '
        Me.lblSlabDefCriterion.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSlabDefCriterion.Location = New System.Drawing.Point(8, 410)
        Me.lblSlabDefCriterion.Name = "lblSlabDefCriterion"
        Me.lblSlabDefCriterion.Size = New System.Drawing.Size(185, 19)
        Me.lblSlabDefCriterion.TabIndex = 132
        Me.lblSlabDefCriterion.Text = "Slab deflection - Total/Incremental"
        '
        '_txtSlabDefCriterion_1
        '
        Me._txtSlabDefCriterion_1.Location = New System.Drawing.Point(200, 410)
        Me._txtSlabDefCriterion_1.Name = "_txtSlabDefCriterion_1"
        Me._txtSlabDefCriterion_1.Size = New System.Drawing.Size(57, 19)
        Me._txtSlabDefCriterion_1.TabIndex = 133
        Me._txtSlabDefCriterion_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtSlabDefCriterion_1.Visible = False
        '
        '_txtSlabDefCriterion_2
        '
        Me._txtSlabDefCriterion_2.Location = New System.Drawing.Point(257, 410)
        Me._txtSlabDefCriterion_2.Name = "_txtSlabDefCriterion_2"
        Me._txtSlabDefCriterion_2.Size = New System.Drawing.Size(57, 19)
        Me._txtSlabDefCriterion_2.TabIndex = 134
        Me._txtSlabDefCriterion_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtSlabDefCriterion_2.Visible = False
        '
        '_txtSlabDefCriterion_3
        '
        Me._txtSlabDefCriterion_3.Location = New System.Drawing.Point(314, 410)
        Me._txtSlabDefCriterion_3.Name = "_txtSlabDefCriterion_3"
        Me._txtSlabDefCriterion_3.Size = New System.Drawing.Size(57, 19)
        Me._txtSlabDefCriterion_3.TabIndex = 135
        Me._txtSlabDefCriterion_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtSlabDefCriterion_3.Visible = False
        '
        '_txtSlabDefCriterion_4
        '
        Me._txtSlabDefCriterion_4.Location = New System.Drawing.Point(371, 410)
        Me._txtSlabDefCriterion_4.Name = "_txtSlabDefCriterion_4"
        Me._txtSlabDefCriterion_4.Size = New System.Drawing.Size(57, 19)
        Me._txtSlabDefCriterion_4.TabIndex = 136
        Me._txtSlabDefCriterion_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtSlabDefCriterion_4.Visible = False
        '
        '_txtSlabDefCriterion_5
        '
        Me._txtSlabDefCriterion_5.Location = New System.Drawing.Point(428, 410)
        Me._txtSlabDefCriterion_5.Name = "_txtSlabDefCriterion_5"
        Me._txtSlabDefCriterion_5.Size = New System.Drawing.Size(57, 19)
        Me._txtSlabDefCriterion_5.TabIndex = 137
        Me._txtSlabDefCriterion_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtSlabDefCriterion_5.Visible = False
        '
        '_txtSlabDefCriterion_6
        '
        Me._txtSlabDefCriterion_6.Location = New System.Drawing.Point(485, 410)
        Me._txtSlabDefCriterion_6.Name = "_txtSlabDefCriterion_6"
        Me._txtSlabDefCriterion_6.Size = New System.Drawing.Size(57, 19)
        Me._txtSlabDefCriterion_6.TabIndex = 138
        Me._txtSlabDefCriterion_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtSlabDefCriterion_6.Visible = False
        '
        '_txtSlabDefCriterion_7
        '
        Me._txtSlabDefCriterion_7.Location = New System.Drawing.Point(542, 410)
        Me._txtSlabDefCriterion_7.Name = "_txtSlabDefCriterion_7"
        Me._txtSlabDefCriterion_7.Size = New System.Drawing.Size(57, 19)
        Me._txtSlabDefCriterion_7.TabIndex = 139
        Me._txtSlabDefCriterion_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtSlabDefCriterion_7.Visible = False
        '
        '_txtSlabDefCriterion_8
        '
        Me._txtSlabDefCriterion_8.Location = New System.Drawing.Point(599, 410)
        Me._txtSlabDefCriterion_8.Name = "_txtSlabDefCriterion_8"
        Me._txtSlabDefCriterion_8.Size = New System.Drawing.Size(57, 19)
        Me._txtSlabDefCriterion_8.TabIndex = 140
        Me._txtSlabDefCriterion_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtSlabDefCriterion_8.Visible = False
        '
        '_txtSlabDefCriterion_9
        '
        Me._txtSlabDefCriterion_9.Location = New System.Drawing.Point(656, 410)
        Me._txtSlabDefCriterion_9.Name = "_txtSlabDefCriterion_9"
        Me._txtSlabDefCriterion_9.Size = New System.Drawing.Size(57, 19)
        Me._txtSlabDefCriterion_9.TabIndex = 141
        Me._txtSlabDefCriterion_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtSlabDefCriterion_9.Visible = False
        '
        '_txtSlabDefCriterion_10
        '
        Me._txtSlabDefCriterion_10.Location = New System.Drawing.Point(713, 410)
        Me._txtSlabDefCriterion_10.Name = "_txtSlabDefCriterion_10"
        Me._txtSlabDefCriterion_10.Size = New System.Drawing.Size(57, 19)
        Me._txtSlabDefCriterion_10.TabIndex = 142
        Me._txtSlabDefCriterion_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtSlabDefCriterion_10.Visible = False
        '
        'lblimplddeflim2
        '
        Me.lblimplddeflim2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblimplddeflim2.Location = New System.Drawing.Point(8, 433)
        Me.lblimplddeflim2.Name = "lblimplddeflim2"
        Me.lblimplddeflim2.Size = New System.Drawing.Size(185, 19)
        Me.lblimplddeflim2.TabIndex = 143
        Me.lblimplddeflim2.Text = "Maximum imposed load def (mm)"
        Me.lblimplddeflim2.Visible = False
        '
        '_txtImpLdDefLim2_1
        '
        Me._txtImpLdDefLim2_1.Location = New System.Drawing.Point(200, 433)
        Me._txtImpLdDefLim2_1.Name = "_txtImpLdDefLim2_1"
        Me._txtImpLdDefLim2_1.Size = New System.Drawing.Size(57, 19)
        Me._txtImpLdDefLim2_1.TabIndex = 144
        Me._txtImpLdDefLim2_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtImpLdDefLim2_1.Visible = False
        '
        '_txtImpLdDefLim2_2
        '
        Me._txtImpLdDefLim2_2.Location = New System.Drawing.Point(257, 433)
        Me._txtImpLdDefLim2_2.Name = "_txtImpLdDefLim2_2"
        Me._txtImpLdDefLim2_2.Size = New System.Drawing.Size(57, 19)
        Me._txtImpLdDefLim2_2.TabIndex = 145
        Me._txtImpLdDefLim2_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtImpLdDefLim2_2.Visible = False
        '
        '_txtImpLdDefLim2_3
        '
        Me._txtImpLdDefLim2_3.Location = New System.Drawing.Point(314, 433)
        Me._txtImpLdDefLim2_3.Name = "_txtImpLdDefLim2_3"
        Me._txtImpLdDefLim2_3.Size = New System.Drawing.Size(57, 19)
        Me._txtImpLdDefLim2_3.TabIndex = 146
        Me._txtImpLdDefLim2_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtImpLdDefLim2_3.Visible = False
        '
        '_txtImpLdDefLim2_4
        '
        Me._txtImpLdDefLim2_4.Location = New System.Drawing.Point(371, 433)
        Me._txtImpLdDefLim2_4.Name = "_txtImpLdDefLim2_4"
        Me._txtImpLdDefLim2_4.Size = New System.Drawing.Size(57, 19)
        Me._txtImpLdDefLim2_4.TabIndex = 147
        Me._txtImpLdDefLim2_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtImpLdDefLim2_4.Visible = False
        '
        '_txtImpLdDefLim2_5
        '
        Me._txtImpLdDefLim2_5.Location = New System.Drawing.Point(428, 433)
        Me._txtImpLdDefLim2_5.Name = "_txtImpLdDefLim2_5"
        Me._txtImpLdDefLim2_5.Size = New System.Drawing.Size(57, 19)
        Me._txtImpLdDefLim2_5.TabIndex = 148
        Me._txtImpLdDefLim2_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtImpLdDefLim2_5.Visible = False
        '
        '_txtImpLdDefLim2_6
        '
        Me._txtImpLdDefLim2_6.Location = New System.Drawing.Point(485, 433)
        Me._txtImpLdDefLim2_6.Name = "_txtImpLdDefLim2_6"
        Me._txtImpLdDefLim2_6.Size = New System.Drawing.Size(57, 19)
        Me._txtImpLdDefLim2_6.TabIndex = 149
        Me._txtImpLdDefLim2_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtImpLdDefLim2_6.Visible = False
        '
        '_txtImpLdDefLim2_7
        '
        Me._txtImpLdDefLim2_7.Location = New System.Drawing.Point(542, 433)
        Me._txtImpLdDefLim2_7.Name = "_txtImpLdDefLim2_7"
        Me._txtImpLdDefLim2_7.Size = New System.Drawing.Size(57, 19)
        Me._txtImpLdDefLim2_7.TabIndex = 150
        Me._txtImpLdDefLim2_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtImpLdDefLim2_7.Visible = False
        '
        '_txtImpLdDefLim2_8
        '
        Me._txtImpLdDefLim2_8.Location = New System.Drawing.Point(599, 433)
        Me._txtImpLdDefLim2_8.Name = "_txtImpLdDefLim2_8"
        Me._txtImpLdDefLim2_8.Size = New System.Drawing.Size(57, 19)
        Me._txtImpLdDefLim2_8.TabIndex = 151
        Me._txtImpLdDefLim2_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtImpLdDefLim2_8.Visible = False
        '
        '_txtImpLdDefLim2_9
        '
        Me._txtImpLdDefLim2_9.Location = New System.Drawing.Point(656, 433)
        Me._txtImpLdDefLim2_9.Name = "_txtImpLdDefLim2_9"
        Me._txtImpLdDefLim2_9.Size = New System.Drawing.Size(57, 19)
        Me._txtImpLdDefLim2_9.TabIndex = 152
        Me._txtImpLdDefLim2_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtImpLdDefLim2_9.Visible = False
        '
        '_txtImpLdDefLim2_10
        '
        Me._txtImpLdDefLim2_10.Location = New System.Drawing.Point(713, 433)
        Me._txtImpLdDefLim2_10.Name = "_txtImpLdDefLim2_10"
        Me._txtImpLdDefLim2_10.Size = New System.Drawing.Size(57, 19)
        Me._txtImpLdDefLim2_10.TabIndex = 153
        Me._txtImpLdDefLim2_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtImpLdDefLim2_10.Visible = False
        '
        'lblSlabDefLimit
        '
        Me.lblSlabDefLimit.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSlabDefLimit.Location = New System.Drawing.Point(8, 433)
        Me.lblSlabDefLimit.Name = "lblSlabDefLimit"
        Me.lblSlabDefLimit.Size = New System.Drawing.Size(185, 19)
        Me.lblSlabDefLimit.TabIndex = 154
        Me.lblSlabDefLimit.Text = "Slab deflection limit = Span/?"
        '
        '_txtSlabDefLimit_1
        '
        Me._txtSlabDefLimit_1.Location = New System.Drawing.Point(200, 433)
        Me._txtSlabDefLimit_1.Name = "_txtSlabDefLimit_1"
        Me._txtSlabDefLimit_1.Size = New System.Drawing.Size(57, 19)
        Me._txtSlabDefLimit_1.TabIndex = 155
        Me._txtSlabDefLimit_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtSlabDefLimit_1.Visible = False
        '
        '_txtSlabDefLimit_2
        '
        Me._txtSlabDefLimit_2.Location = New System.Drawing.Point(257, 433)
        Me._txtSlabDefLimit_2.Name = "_txtSlabDefLimit_2"
        Me._txtSlabDefLimit_2.Size = New System.Drawing.Size(57, 19)
        Me._txtSlabDefLimit_2.TabIndex = 156
        Me._txtSlabDefLimit_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtSlabDefLimit_2.Visible = False
        '
        '_txtSlabDefLimit_3
        '
        Me._txtSlabDefLimit_3.Location = New System.Drawing.Point(314, 433)
        Me._txtSlabDefLimit_3.Name = "_txtSlabDefLimit_3"
        Me._txtSlabDefLimit_3.Size = New System.Drawing.Size(57, 19)
        Me._txtSlabDefLimit_3.TabIndex = 157
        Me._txtSlabDefLimit_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtSlabDefLimit_3.Visible = False
        '
        '_txtSlabDefLimit_4
        '
        Me._txtSlabDefLimit_4.Location = New System.Drawing.Point(371, 433)
        Me._txtSlabDefLimit_4.Name = "_txtSlabDefLimit_4"
        Me._txtSlabDefLimit_4.Size = New System.Drawing.Size(57, 19)
        Me._txtSlabDefLimit_4.TabIndex = 158
        Me._txtSlabDefLimit_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtSlabDefLimit_4.Visible = False
        '
        '_txtSlabDefLimit_5
        '
        Me._txtSlabDefLimit_5.Location = New System.Drawing.Point(428, 433)
        Me._txtSlabDefLimit_5.Name = "_txtSlabDefLimit_5"
        Me._txtSlabDefLimit_5.Size = New System.Drawing.Size(57, 19)
        Me._txtSlabDefLimit_5.TabIndex = 159
        Me._txtSlabDefLimit_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtSlabDefLimit_5.Visible = False
        '
        '_txtSlabDefLimit_6
        '
        Me._txtSlabDefLimit_6.Location = New System.Drawing.Point(485, 433)
        Me._txtSlabDefLimit_6.Name = "_txtSlabDefLimit_6"
        Me._txtSlabDefLimit_6.Size = New System.Drawing.Size(57, 19)
        Me._txtSlabDefLimit_6.TabIndex = 160
        Me._txtSlabDefLimit_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtSlabDefLimit_6.Visible = False
        '
        '_txtSlabDefLimit_7
        '
        Me._txtSlabDefLimit_7.Location = New System.Drawing.Point(542, 433)
        Me._txtSlabDefLimit_7.Name = "_txtSlabDefLimit_7"
        Me._txtSlabDefLimit_7.Size = New System.Drawing.Size(57, 19)
        Me._txtSlabDefLimit_7.TabIndex = 161
        Me._txtSlabDefLimit_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtSlabDefLimit_7.Visible = False
        '
        '_txtSlabDefLimit_8
        '
        Me._txtSlabDefLimit_8.Location = New System.Drawing.Point(599, 433)
        Me._txtSlabDefLimit_8.Name = "_txtSlabDefLimit_8"
        Me._txtSlabDefLimit_8.Size = New System.Drawing.Size(57, 19)
        Me._txtSlabDefLimit_8.TabIndex = 162
        Me._txtSlabDefLimit_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtSlabDefLimit_8.Visible = False
        '
        '_txtSlabDefLimit_9
        '
        Me._txtSlabDefLimit_9.Location = New System.Drawing.Point(656, 433)
        Me._txtSlabDefLimit_9.Name = "_txtSlabDefLimit_9"
        Me._txtSlabDefLimit_9.Size = New System.Drawing.Size(57, 19)
        Me._txtSlabDefLimit_9.TabIndex = 163
        Me._txtSlabDefLimit_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtSlabDefLimit_9.Visible = False
        '
        '_txtSlabDefLimit_10
        '
        Me._txtSlabDefLimit_10.Location = New System.Drawing.Point(713, 433)
        Me._txtSlabDefLimit_10.Name = "_txtSlabDefLimit_10"
        Me._txtSlabDefLimit_10.Size = New System.Drawing.Size(57, 19)
        Me._txtSlabDefLimit_10.TabIndex = 164
        Me._txtSlabDefLimit_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtSlabDefLimit_10.Visible = False
        '
        'frmLocation
        '
        Me.frmLocation.Controls.Add(Me.lblExposure)
        Me.frmLocation.Controls.Add(Me.cmbExposure)
        Me.frmLocation.Controls.Add(Me.lblBuildLocation)
        Me.frmLocation.Controls.Add(Me.cmbBuildLocation)
        Me.frmLocation.Location = New System.Drawing.Point(8, 502)
        Me.frmLocation.Name = "frmLocation"
        Me.frmLocation.Size = New System.Drawing.Size(282, 68)
        Me.frmLocation.TabIndex = 165
        Me.frmLocation.Text = "Exposure and location"
        '
        'lblExposure
        '
        Me.lblExposure.Location = New System.Drawing.Point(6, 18)
        Me.lblExposure.Name = "lblExposure"
        Me.lblExposure.Size = New System.Drawing.Size(130, 17)
        Me.lblExposure.TabIndex = 166
        Me.lblExposure.Text = "Exposure classification"
        '
        'cmbExposure
        '
        Me.cmbExposure.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbExposure.Items.AddRange(New Object() {"Interior", "Arid", "Temperate", "Tropical"})
        Me.cmbExposure.Location = New System.Drawing.Point(140, 15)
        Me.cmbExposure.Name = "cmbExposure"
        Me.cmbExposure.Size = New System.Drawing.Size(134, 22)
        Me.cmbExposure.TabIndex = 167
        '
        'lblBuildLocation
        '
        Me.lblBuildLocation.Location = New System.Drawing.Point(6, 43)
        Me.lblBuildLocation.Name = "lblBuildLocation"
        Me.lblBuildLocation.Size = New System.Drawing.Size(130, 17)
        Me.lblBuildLocation.TabIndex = 168
        Me.lblBuildLocation.Text = "Building location"
        '
        'cmbBuildLocation
        '
        Me.cmbBuildLocation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBuildLocation.Items.AddRange(New Object() {"Sydney/Brisbane", "Melbourne", "Not specified"})
        Me.cmbBuildLocation.Location = New System.Drawing.Point(140, 40)
        Me.cmbBuildLocation.Name = "cmbBuildLocation"
        Me.cmbBuildLocation.Size = New System.Drawing.Size(134, 22)
        Me.cmbBuildLocation.TabIndex = 169
        '
        'FrmCompDesMtd
        '
        Me.FrmCompDesMtd.Controls.Add(Me.lblRestraint)
        Me.FrmCompDesMtd.Controls.Add(Me.cmbRestraint)
        Me.FrmCompDesMtd.Controls.Add(Me.lblDegCC)
        Me.FrmCompDesMtd.Controls.Add(Me.cmbDegCC)
        Me.FrmCompDesMtd.Controls.Add(Me.lblCCPos)
        Me.FrmCompDesMtd.Controls.Add(Me.cmbCCPos)
        Me.FrmCompDesMtd.Location = New System.Drawing.Point(8, 572)
        Me.FrmCompDesMtd.Name = "FrmCompDesMtd"
        Me.FrmCompDesMtd.Size = New System.Drawing.Size(282, 92)
        Me.FrmCompDesMtd.TabIndex = 170
        Me.FrmCompDesMtd.Text = "Shrinkage and temperature"
        '
        'lblRestraint
        '
        Me.lblRestraint.Location = New System.Drawing.Point(6, 18)
        Me.lblRestraint.Name = "lblRestraint"
        Me.lblRestraint.Size = New System.Drawing.Size(130, 17)
        Me.lblRestraint.TabIndex = 171
        Me.lblRestraint.Text = "Restraint"
        '
        'cmbRestraint
        '
        Me.cmbRestraint.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRestraint.Items.AddRange(New Object() {"Unrestrained", "Restrained"})
        Me.cmbRestraint.Location = New System.Drawing.Point(140, 15)
        Me.cmbRestraint.Name = "cmbRestraint"
        Me.cmbRestraint.Size = New System.Drawing.Size(134, 22)
        Me.cmbRestraint.TabIndex = 172
        '
        'lblDegCC
        '
        Me.lblDegCC.Location = New System.Drawing.Point(6, 43)
        Me.lblDegCC.Name = "lblDegCC"
        Me.lblDegCC.Size = New System.Drawing.Size(130, 17)
        Me.lblDegCC.TabIndex = 173
        Me.lblDegCC.Text = "Degree of crack control"
        '
        'cmbDegCC
        '
        Me.cmbDegCC.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDegCC.Items.AddRange(New Object() {"Minor", "Moderate", "Strong"})
        Me.cmbDegCC.Location = New System.Drawing.Point(140, 40)
        Me.cmbDegCC.Name = "cmbDegCC"
        Me.cmbDegCC.Size = New System.Drawing.Size(134, 22)
        Me.cmbDegCC.TabIndex = 174
        '
        'lblCCPos
        '
        Me.lblCCPos.Location = New System.Drawing.Point(6, 68)
        Me.lblCCPos.Name = "lblCCPos"
        Me.lblCCPos.Size = New System.Drawing.Size(130, 17)
        Me.lblCCPos.TabIndex = 175
        Me.lblCCPos.Text = "Position of mesh"
        '
        'cmbCCPos
        '
        Me.cmbCCPos.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCCPos.Items.AddRange(New Object() {"Top", "Bottom"})
        Me.cmbCCPos.Location = New System.Drawing.Point(140, 65)
        Me.cmbCCPos.Name = "cmbCCPos"
        Me.cmbCCPos.Size = New System.Drawing.Size(134, 22)
        Me.cmbCCPos.TabIndex = 176
        '
        'FrmUsage
        '
        Me.FrmUsage.Controls.Add(Me._optUsage_1)
        Me.FrmUsage.Controls.Add(Me._optUsage_2)
        Me.FrmUsage.Location = New System.Drawing.Point(8, 666)
        Me.FrmUsage.Name = "FrmUsage"
        Me.FrmUsage.Size = New System.Drawing.Size(282, 40)
        Me.FrmUsage.TabIndex = 177
        Me.FrmUsage.Text = "Building usage"
        '
        '_optUsage_1
        '
        Me._optUsage_1.Location = New System.Drawing.Point(10, 14)
        Me._optUsage_1.Name = "_optUsage_1"
        Me._optUsage_1.Size = New System.Drawing.Size(100, 20)
        Me._optUsage_1.TabIndex = 178
        Me._optUsage_1.Text = "Normal"
        '
        '_optUsage_2
        '
        Me._optUsage_2.Location = New System.Drawing.Point(140, 14)
        Me._optUsage_2.Name = "_optUsage_2"
        Me._optUsage_2.Size = New System.Drawing.Size(100, 20)
        Me._optUsage_2.TabIndex = 179
        Me._optUsage_2.Text = "Storage"
        '
        'lblMeshType
        '
        Me.lblMeshType.Location = New System.Drawing.Point(298, 506)
        Me.lblMeshType.Name = "lblMeshType"
        Me.lblMeshType.Size = New System.Drawing.Size(104, 17)
        Me.lblMeshType.TabIndex = 180
        Me.lblMeshType.Text = "Mesh ductility"
        '
        'cmbMeshType
        '
        Me.cmbMeshType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMeshType.Items.AddRange(New Object() {"Normal ductility", "Low ductility"})
        Me.cmbMeshType.Location = New System.Drawing.Point(404, 503)
        Me.cmbMeshType.Name = "cmbMeshType"
        Me.cmbMeshType.Size = New System.Drawing.Size(130, 22)
        Me.cmbMeshType.TabIndex = 181
        '
        'lblMesh
        '
        Me.lblMesh.Location = New System.Drawing.Point(298, 531)
        Me.lblMesh.Name = "lblMesh"
        Me.lblMesh.Size = New System.Drawing.Size(104, 17)
        Me.lblMesh.TabIndex = 182
        Me.lblMesh.Text = "Crack control mesh"
        '
        'cmbMesh
        '
        Me.cmbMesh.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMesh.Items.AddRange(New Object() {"Not known", "Known, all spans same", "Known,varying sizes"})
        Me.cmbMesh.Location = New System.Drawing.Point(404, 528)
        Me.cmbMesh.Name = "cmbMesh"
        Me.cmbMesh.Size = New System.Drawing.Size(130, 22)
        Me.cmbMesh.TabIndex = 183
        '
        'cmbMeshSize
        '
        Me.cmbMeshSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMeshSize.Location = New System.Drawing.Point(404, 553)
        Me.cmbMeshSize.Name = "cmbMeshSize"
        Me.cmbMeshSize.Size = New System.Drawing.Size(130, 22)
        Me.cmbMeshSize.TabIndex = 184
        Me.cmbMeshSize.Visible = False
        '
        'lblvarsize
        '
        Me.lblvarsize.Location = New System.Drawing.Point(404, 556)
        Me.lblvarsize.Name = "lblvarsize"
        Me.lblvarsize.Size = New System.Drawing.Size(130, 17)
        Me.lblvarsize.TabIndex = 185
        Me.lblvarsize.Text = "Sizes chosen per span"
        Me.lblvarsize.Visible = False
        '
        'frmFCC
        '
        Me.frmFCC.Controls.Add(Me.lblFlexCrackControl)
        Me.frmFCC.Controls.Add(Me.cmbFlexCrackControl)
        Me.frmFCC.Location = New System.Drawing.Point(298, 578)
        Me.frmFCC.Name = "frmFCC"
        Me.frmFCC.Size = New System.Drawing.Size(236, 48)
        Me.frmFCC.TabIndex = 186
        Me.frmFCC.Text = "Flexural crack control"
        '
        'lblFlexCrackControl
        '
        Me.lblFlexCrackControl.Location = New System.Drawing.Point(6, 14)
        Me.lblFlexCrackControl.Name = "lblFlexCrackControl"
        Me.lblFlexCrackControl.Size = New System.Drawing.Size(150, 28)
        Me.lblFlexCrackControl.TabIndex = 187
        Me.lblFlexCrackControl.Text = "Design for flexural crack control?"
        '
        'cmbFlexCrackControl
        '
        Me.cmbFlexCrackControl.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFlexCrackControl.Items.AddRange(New Object() {"Yes", "No"})
        Me.cmbFlexCrackControl.Location = New System.Drawing.Point(160, 16)
        Me.cmbFlexCrackControl.Name = "cmbFlexCrackControl"
        Me.cmbFlexCrackControl.Size = New System.Drawing.Size(68, 22)
        Me.cmbFlexCrackControl.TabIndex = 188
        '
        'frmRedist
        '
        Me.frmRedist.Controls.Add(Me.lblRedist)
        Me.frmRedist.Controls.Add(Me.cmbRedist)
        Me.frmRedist.Controls.Add(Me.lblShrinkRedist)
        Me.frmRedist.Controls.Add(Me.cmbShrinkRedist)
        Me.frmRedist.Location = New System.Drawing.Point(298, 628)
        Me.frmRedist.Name = "frmRedist"
        Me.frmRedist.Size = New System.Drawing.Size(236, 78)
        Me.frmRedist.TabIndex = 189
        Me.frmRedist.Text = "Moment redistribution"
        '
        'lblRedist
        '
        Me.lblRedist.Location = New System.Drawing.Point(6, 18)
        Me.lblRedist.Name = "lblRedist"
        Me.lblRedist.Size = New System.Drawing.Size(150, 17)
        Me.lblRedist.TabIndex = 190
        Me.lblRedist.Text = "Moment redistribution?"
        '
        'cmbRedist
        '
        Me.cmbRedist.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRedist.Items.AddRange(New Object() {"Yes", "No"})
        Me.cmbRedist.Location = New System.Drawing.Point(160, 15)
        Me.cmbRedist.Name = "cmbRedist"
        Me.cmbRedist.Size = New System.Drawing.Size(68, 22)
        Me.cmbRedist.TabIndex = 191
        '
        'lblShrinkRedist
        '
        Me.lblShrinkRedist.Location = New System.Drawing.Point(6, 42)
        Me.lblShrinkRedist.Name = "lblShrinkRedist"
        Me.lblShrinkRedist.Size = New System.Drawing.Size(150, 28)
        Me.lblShrinkRedist.TabIndex = 192
        Me.lblShrinkRedist.Text = "Include shrinkage mesh in negative reo?"
        '
        'cmbShrinkRedist
        '
        Me.cmbShrinkRedist.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbShrinkRedist.Items.AddRange(New Object() {"Yes", "No"})
        Me.cmbShrinkRedist.Location = New System.Drawing.Point(160, 44)
        Me.cmbShrinkRedist.Name = "cmbShrinkRedist"
        Me.cmbShrinkRedist.Size = New System.Drawing.Size(68, 22)
        Me.cmbShrinkRedist.TabIndex = 193
        '
        'frmReo
        '
        Me.frmReo.Controls.Add(Me.lblDefineReo)
        Me.frmReo.Controls.Add(Me.cmbDefineReo)
        Me.frmReo.Controls.Add(Me.lblNegReoCentreAll)
        Me.frmReo.Controls.Add(Me.txtNegReoCentreAll)
        Me.frmReo.Location = New System.Drawing.Point(542, 502)
        Me.frmReo.Name = "frmReo"
        Me.frmReo.Size = New System.Drawing.Size(242, 70)
        Me.frmReo.TabIndex = 194
        Me.frmReo.Text = "Negative reinforcement"
        '
        'lblDefineReo
        '
        Me.lblDefineReo.Location = New System.Drawing.Point(6, 18)
        Me.lblDefineReo.Name = "lblDefineReo"
        Me.lblDefineReo.Size = New System.Drawing.Size(100, 17)
        Me.lblDefineReo.TabIndex = 195
        Me.lblDefineReo.Text = "Reinforcement"
        '
        'cmbDefineReo
        '
        Me.cmbDefineReo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDefineReo.Items.AddRange(New Object() {"Quick choice", "Define reo"})
        Me.cmbDefineReo.Location = New System.Drawing.Point(110, 15)
        Me.cmbDefineReo.Name = "cmbDefineReo"
        Me.cmbDefineReo.Size = New System.Drawing.Size(124, 22)
        Me.cmbDefineReo.TabIndex = 196
        '
        'lblNegReoCentreAll
        '
        Me.lblNegReoCentreAll.Location = New System.Drawing.Point(6, 40)
        Me.lblNegReoCentreAll.Name = "lblNegReoCentreAll"
        Me.lblNegReoCentreAll.Size = New System.Drawing.Size(150, 28)
        Me.lblNegReoCentreAll.TabIndex = 197
        Me.lblNegReoCentreAll.Text = "Depth to centre of neg reo (mm)"
        '
        'txtNegReoCentreAll
        '
        Me.txtNegReoCentreAll.Location = New System.Drawing.Point(164, 42)
        Me.txtNegReoCentreAll.Name = "txtNegReoCentreAll"
        Me.txtNegReoCentreAll.Size = New System.Drawing.Size(70, 19)
        Me.txtNegReoCentreAll.TabIndex = 198
        Me.txtNegReoCentreAll.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'FrmDeckFireReo
        '
        Me.FrmDeckFireReo.Controls.Add(Me.lblDeckFireReo)
        Me.FrmDeckFireReo.Controls.Add(Me.cmbDeckFireReo)
        Me.FrmDeckFireReo.Location = New System.Drawing.Point(542, 574)
        Me.FrmDeckFireReo.Name = "FrmDeckFireReo"
        Me.FrmDeckFireReo.Size = New System.Drawing.Size(242, 44)
        Me.FrmDeckFireReo.TabIndex = 199
        Me.FrmDeckFireReo.Text = "Fire emergency reinforcement"
        '
        'lblDeckFireReo
        '
        Me.lblDeckFireReo.Location = New System.Drawing.Point(6, 14)
        Me.lblDeckFireReo.Name = "lblDeckFireReo"
        Me.lblDeckFireReo.Size = New System.Drawing.Size(150, 28)
        Me.lblDeckFireReo.TabIndex = 200
        Me.lblDeckFireReo.Text = "Include tops of decking ribs?"
        '
        'cmbDeckFireReo
        '
        Me.cmbDeckFireReo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDeckFireReo.Items.AddRange(New Object() {"Yes", "No"})
        Me.cmbDeckFireReo.Location = New System.Drawing.Point(164, 16)
        Me.cmbDeckFireReo.Name = "cmbDeckFireReo"
        Me.cmbDeckFireReo.Size = New System.Drawing.Size(70, 22)
        Me.cmbDeckFireReo.TabIndex = 201
        '
        'frmShrinkReoFire
        '
        Me.frmShrinkReoFire.Controls.Add(Me.lblShrinkFireReo)
        Me.frmShrinkReoFire.Controls.Add(Me.cmbShrinkFireReo)
        Me.frmShrinkReoFire.Location = New System.Drawing.Point(542, 620)
        Me.frmShrinkReoFire.Name = "frmShrinkReoFire"
        Me.frmShrinkReoFire.Size = New System.Drawing.Size(242, 44)
        Me.frmShrinkReoFire.TabIndex = 202
        Me.frmShrinkReoFire.Text = "Shrinkage mesh in fire"
        '
        'lblShrinkFireReo
        '
        Me.lblShrinkFireReo.Location = New System.Drawing.Point(6, 14)
        Me.lblShrinkFireReo.Name = "lblShrinkFireReo"
        Me.lblShrinkFireReo.Size = New System.Drawing.Size(150, 28)
        Me.lblShrinkFireReo.TabIndex = 203
        Me.lblShrinkFireReo.Text = "Include shrinkage mesh?"
        '
        'cmbShrinkFireReo
        '
        Me.cmbShrinkFireReo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbShrinkFireReo.Items.AddRange(New Object() {"Yes", "No"})
        Me.cmbShrinkFireReo.Location = New System.Drawing.Point(164, 16)
        Me.cmbShrinkFireReo.Name = "cmbShrinkFireReo"
        Me.cmbShrinkFireReo.Size = New System.Drawing.Size(70, 22)
        Me.cmbShrinkFireReo.TabIndex = 204
        '
        'frmPointLine
        '
        Me.frmPointLine.Controls.Add(Me.lblPointLine)
        Me.frmPointLine.Controls.Add(Me.cmbPointLine)
        Me.frmPointLine.Controls.Add(Me.PointLoadEdit)
        Me.frmPointLine.Location = New System.Drawing.Point(542, 666)
        Me.frmPointLine.Name = "frmPointLine"
        Me.frmPointLine.Size = New System.Drawing.Size(242, 40)
        Me.frmPointLine.TabIndex = 205
        Me.frmPointLine.Text = "Point and line loads"
        '
        'lblPointLine
        '
        Me.lblPointLine.Location = New System.Drawing.Point(6, 17)
        Me.lblPointLine.Name = "lblPointLine"
        Me.lblPointLine.Size = New System.Drawing.Size(88, 17)
        Me.lblPointLine.TabIndex = 206
        Me.lblPointLine.Text = "Point/line loads?"
        '
        'cmbPointLine
        '
        Me.cmbPointLine.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPointLine.Items.AddRange(New Object() {"Yes", "No"})
        Me.cmbPointLine.Location = New System.Drawing.Point(96, 14)
        Me.cmbPointLine.Name = "cmbPointLine"
        Me.cmbPointLine.Size = New System.Drawing.Size(60, 22)
        Me.cmbPointLine.TabIndex = 207
        '
        'PointLoadEdit
        '
        Me.PointLoadEdit.Location = New System.Drawing.Point(162, 13)
        Me.PointLoadEdit.Name = "PointLoadEdit"
        Me.PointLoadEdit.Size = New System.Drawing.Size(74, 23)
        Me.PointLoadEdit.TabIndex = 208
        Me.PointLoadEdit.Text = "Edit loads"
        '
        'BacktoSpans
        '
        Me.BacktoSpans.BackColor = System.Drawing.Color.Gainsboro
        Me.BacktoSpans.Location = New System.Drawing.Point(8, 710)
        Me.BacktoSpans.Name = "BacktoSpans"
        Me.BacktoSpans.Size = New System.Drawing.Size(126, 22)
        Me.BacktoSpans.TabIndex = 209
        Me.BacktoSpans.Text = "<< Span Input"
        Me.BacktoSpans.UseVisualStyleBackColor = False
        '
        'BackToFmwk
        '
        Me.BackToFmwk.BackColor = System.Drawing.Color.Gainsboro
        Me.BackToFmwk.Location = New System.Drawing.Point(140, 710)
        Me.BackToFmwk.Name = "BackToFmwk"
        Me.BackToFmwk.Size = New System.Drawing.Size(130, 22)
        Me.BackToFmwk.TabIndex = 210
        Me.BackToFmwk.Text = "<< Formwork Input"
        Me.BackToFmwk.UseVisualStyleBackColor = False
        '
        'ReoInput
        '
        Me.ReoInput.BackColor = System.Drawing.Color.Gainsboro
        Me.ReoInput.Location = New System.Drawing.Point(516, 710)
        Me.ReoInput.Name = "ReoInput"
        Me.ReoInput.Size = New System.Drawing.Size(126, 22)
        Me.ReoInput.TabIndex = 211
        Me.ReoInput.Text = "Reo Input >>"
        Me.ReoInput.UseVisualStyleBackColor = False
        '
        'CompositeCalc
        '
        Me.CompositeCalc.BackColor = System.Drawing.Color.Gainsboro
        Me.CompositeCalc.Location = New System.Drawing.Point(648, 710)
        Me.CompositeCalc.Name = "CompositeCalc"
        Me.CompositeCalc.Size = New System.Drawing.Size(135, 22)
        Me.CompositeCalc.TabIndex = 212
        Me.CompositeCalc.Text = "Composite Analysis >>"
        Me.CompositeCalc.UseVisualStyleBackColor = False
        '
        'CompositeInput
        '
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(791, 756)
        Me.Controls.Add(Me.lblProject)
        Me.Controls.Add(Me.lblProjectName)
        Me.Controls.Add(Me.PictLogo)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.cmdCapture)
        Me.Controls.Add(Me.cmdPrintForm)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me._lblSpanNo_0)
        Me.Controls.Add(Me._lblSpanNo_1)
        Me.Controls.Add(Me._lblSpanNo_2)
        Me.Controls.Add(Me._lblSpanNo_3)
        Me.Controls.Add(Me._lblSpanNo_4)
        Me.Controls.Add(Me._lblSpanNo_5)
        Me.Controls.Add(Me._lblSpanNo_6)
        Me.Controls.Add(Me._lblSpanNo_7)
        Me.Controls.Add(Me._lblSpanNo_8)
        Me.Controls.Add(Me._lblSpanNo_9)
        Me.Controls.Add(Me._lblSpanNo_10)
        Me.Controls.Add(Me._lblSpanLength_0)
        Me.Controls.Add(Me._lblSpanLength_1)
        Me.Controls.Add(Me._lblSpanLength_2)
        Me.Controls.Add(Me._lblSpanLength_3)
        Me.Controls.Add(Me._lblSpanLength_4)
        Me.Controls.Add(Me._lblSpanLength_5)
        Me.Controls.Add(Me._lblSpanLength_6)
        Me.Controls.Add(Me._lblSpanLength_7)
        Me.Controls.Add(Me._lblSpanLength_8)
        Me.Controls.Add(Me._lblSpanLength_9)
        Me.Controls.Add(Me._lblSpanLength_10)
        Me.Controls.Add(Me._lblSlabDepth_0)
        Me.Controls.Add(Me._lblSlabDepth_1)
        Me.Controls.Add(Me._lblSlabDepth_2)
        Me.Controls.Add(Me._lblSlabDepth_3)
        Me.Controls.Add(Me._lblSlabDepth_4)
        Me.Controls.Add(Me._lblSlabDepth_5)
        Me.Controls.Add(Me._lblSlabDepth_6)
        Me.Controls.Add(Me._lblSlabDepth_7)
        Me.Controls.Add(Me._lblSlabDepth_8)
        Me.Controls.Add(Me._lblSlabDepth_9)
        Me.Controls.Add(Me._lblSlabDepth_10)
        Me.Controls.Add(Me.lblLoadInfo)
        Me.Controls.Add(Me.lblSuperDeadLoad)
        Me.Controls.Add(Me._txtSuperDeadLoad_1)
        Me.Controls.Add(Me._txtSuperDeadLoad_2)
        Me.Controls.Add(Me._txtSuperDeadLoad_3)
        Me.Controls.Add(Me._txtSuperDeadLoad_4)
        Me.Controls.Add(Me._txtSuperDeadLoad_5)
        Me.Controls.Add(Me._txtSuperDeadLoad_6)
        Me.Controls.Add(Me._txtSuperDeadLoad_7)
        Me.Controls.Add(Me._txtSuperDeadLoad_8)
        Me.Controls.Add(Me._txtSuperDeadLoad_9)
        Me.Controls.Add(Me._txtSuperDeadLoad_10)
        Me.Controls.Add(Me.lblImposedLoad)
        Me.Controls.Add(Me._txtImposedLoad_1)
        Me.Controls.Add(Me._txtImposedLoad_2)
        Me.Controls.Add(Me._txtImposedLoad_3)
        Me.Controls.Add(Me._txtImposedLoad_4)
        Me.Controls.Add(Me._txtImposedLoad_5)
        Me.Controls.Add(Me._txtImposedLoad_6)
        Me.Controls.Add(Me._txtImposedLoad_7)
        Me.Controls.Add(Me._txtImposedLoad_8)
        Me.Controls.Add(Me._txtImposedLoad_9)
        Me.Controls.Add(Me._txtImposedLoad_10)
        Me.Controls.Add(Me.lblConcInfo)
        Me.Controls.Add(Me.lblConcStrength)
        Me.Controls.Add(Me._txtConcStrength_1)
        Me.Controls.Add(Me._txtConcStrength_2)
        Me.Controls.Add(Me._txtConcStrength_3)
        Me.Controls.Add(Me._txtConcStrength_4)
        Me.Controls.Add(Me._txtConcStrength_5)
        Me.Controls.Add(Me._txtConcStrength_6)
        Me.Controls.Add(Me._txtConcStrength_7)
        Me.Controls.Add(Me._txtConcStrength_8)
        Me.Controls.Add(Me._txtConcStrength_9)
        Me.Controls.Add(Me._txtConcStrength_10)
        Me.Controls.Add(Me.lblOtherInfo)
        Me.Controls.Add(Me.lblShortTermFac)
        Me.Controls.Add(Me._txtShortTermFac_1)
        Me.Controls.Add(Me._txtShortTermFac_2)
        Me.Controls.Add(Me._txtShortTermFac_3)
        Me.Controls.Add(Me._txtShortTermFac_4)
        Me.Controls.Add(Me._txtShortTermFac_5)
        Me.Controls.Add(Me._txtShortTermFac_6)
        Me.Controls.Add(Me._txtShortTermFac_7)
        Me.Controls.Add(Me._txtShortTermFac_8)
        Me.Controls.Add(Me._txtShortTermFac_9)
        Me.Controls.Add(Me._txtShortTermFac_10)
        Me.Controls.Add(Me.lblLongTermFac)
        Me.Controls.Add(Me._txtLongTermFac_1)
        Me.Controls.Add(Me._txtLongTermFac_2)
        Me.Controls.Add(Me._txtLongTermFac_3)
        Me.Controls.Add(Me._txtLongTermFac_4)
        Me.Controls.Add(Me._txtLongTermFac_5)
        Me.Controls.Add(Me._txtLongTermFac_6)
        Me.Controls.Add(Me._txtLongTermFac_7)
        Me.Controls.Add(Me._txtLongTermFac_8)
        Me.Controls.Add(Me._txtLongTermFac_9)
        Me.Controls.Add(Me._txtLongTermFac_10)
        Me.Controls.Add(Me.lblkcs)
        Me.Controls.Add(Me._txtkcs_1)
        Me.Controls.Add(Me._txtkcs_2)
        Me.Controls.Add(Me._txtkcs_3)
        Me.Controls.Add(Me._txtkcs_4)
        Me.Controls.Add(Me._txtkcs_5)
        Me.Controls.Add(Me._txtkcs_6)
        Me.Controls.Add(Me._txtkcs_7)
        Me.Controls.Add(Me._txtkcs_8)
        Me.Controls.Add(Me._txtkcs_9)
        Me.Controls.Add(Me._txtkcs_10)
        Me.Controls.Add(Me.lblCombFac)
        Me.Controls.Add(Me._txtCombFac_1)
        Me.Controls.Add(Me._txtCombFac_2)
        Me.Controls.Add(Me._txtCombFac_3)
        Me.Controls.Add(Me._txtCombFac_4)
        Me.Controls.Add(Me._txtCombFac_5)
        Me.Controls.Add(Me._txtCombFac_6)
        Me.Controls.Add(Me._txtCombFac_7)
        Me.Controls.Add(Me._txtCombFac_8)
        Me.Controls.Add(Me._txtCombFac_9)
        Me.Controls.Add(Me._txtCombFac_10)
        Me.Controls.Add(Me.lblMeshSize)
        Me.Controls.Add(Me._cmbMeshSpan_1)
        Me.Controls.Add(Me._cmbMeshSpan_2)
        Me.Controls.Add(Me._cmbMeshSpan_3)
        Me.Controls.Add(Me._cmbMeshSpan_4)
        Me.Controls.Add(Me._cmbMeshSpan_5)
        Me.Controls.Add(Me._cmbMeshSpan_6)
        Me.Controls.Add(Me._cmbMeshSpan_7)
        Me.Controls.Add(Me._cmbMeshSpan_8)
        Me.Controls.Add(Me._cmbMeshSpan_9)
        Me.Controls.Add(Me._cmbMeshSpan_10)
        Me.Controls.Add(Me.lblDefInfo)
        Me.Controls.Add(Me.lblSlabDefCriterion)
        Me.Controls.Add(Me._txtSlabDefCriterion_1)
        Me.Controls.Add(Me._txtSlabDefCriterion_2)
        Me.Controls.Add(Me._txtSlabDefCriterion_3)
        Me.Controls.Add(Me._txtSlabDefCriterion_4)
        Me.Controls.Add(Me._txtSlabDefCriterion_5)
        Me.Controls.Add(Me._txtSlabDefCriterion_6)
        Me.Controls.Add(Me._txtSlabDefCriterion_7)
        Me.Controls.Add(Me._txtSlabDefCriterion_8)
        Me.Controls.Add(Me._txtSlabDefCriterion_9)
        Me.Controls.Add(Me._txtSlabDefCriterion_10)
        Me.Controls.Add(Me.lblimplddeflim2)
        Me.Controls.Add(Me._txtImpLdDefLim2_1)
        Me.Controls.Add(Me._txtImpLdDefLim2_2)
        Me.Controls.Add(Me._txtImpLdDefLim2_3)
        Me.Controls.Add(Me._txtImpLdDefLim2_4)
        Me.Controls.Add(Me._txtImpLdDefLim2_5)
        Me.Controls.Add(Me._txtImpLdDefLim2_6)
        Me.Controls.Add(Me._txtImpLdDefLim2_7)
        Me.Controls.Add(Me._txtImpLdDefLim2_8)
        Me.Controls.Add(Me._txtImpLdDefLim2_9)
        Me.Controls.Add(Me._txtImpLdDefLim2_10)
        Me.Controls.Add(Me.lblSlabDefLimit)
        Me.Controls.Add(Me._txtSlabDefLimit_1)
        Me.Controls.Add(Me._txtSlabDefLimit_2)
        Me.Controls.Add(Me._txtSlabDefLimit_3)
        Me.Controls.Add(Me._txtSlabDefLimit_4)
        Me.Controls.Add(Me._txtSlabDefLimit_5)
        Me.Controls.Add(Me._txtSlabDefLimit_6)
        Me.Controls.Add(Me._txtSlabDefLimit_7)
        Me.Controls.Add(Me._txtSlabDefLimit_8)
        Me.Controls.Add(Me._txtSlabDefLimit_9)
        Me.Controls.Add(Me._txtSlabDefLimit_10)
        Me.Controls.Add(Me.frmLocation)
        Me.Controls.Add(Me.FrmCompDesMtd)
        Me.Controls.Add(Me.FrmUsage)
        Me.Controls.Add(Me.lblMeshType)
        Me.Controls.Add(Me.cmbMeshType)
        Me.Controls.Add(Me.lblMesh)
        Me.Controls.Add(Me.cmbMesh)
        Me.Controls.Add(Me.cmbMeshSize)
        Me.Controls.Add(Me.lblvarsize)
        Me.Controls.Add(Me.frmFCC)
        Me.Controls.Add(Me.frmRedist)
        Me.Controls.Add(Me.frmReo)
        Me.Controls.Add(Me.FrmDeckFireReo)
        Me.Controls.Add(Me.frmShrinkReoFire)
        Me.Controls.Add(Me.frmPointLine)
        Me.Controls.Add(Me.BacktoSpans)
        Me.Controls.Add(Me.BackToFmwk)
        Me.Controls.Add(Me.ReoInput)
        Me.Controls.Add(Me.CompositeCalc)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "CompositeInput"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = "Composite Input"
        Me.Text = "Obsatra JalroLia® composite slab design information"
        Me.frmLocation.ResumeLayout(False)
        Me.frmLocation.PerformLayout()
        Me.FrmCompDesMtd.ResumeLayout(False)
        Me.FrmCompDesMtd.PerformLayout()
        Me.FrmUsage.ResumeLayout(False)
        Me.FrmUsage.PerformLayout()
        Me.frmFCC.ResumeLayout(False)
        Me.frmFCC.PerformLayout()
        Me.frmRedist.ResumeLayout(False)
        Me.frmRedist.PerformLayout()
        Me.frmReo.ResumeLayout(False)
        Me.frmReo.PerformLayout()
        Me.FrmDeckFireReo.ResumeLayout(False)
        Me.FrmDeckFireReo.PerformLayout()
        Me.frmShrinkReoFire.ResumeLayout(False)
        Me.frmShrinkReoFire.PerformLayout()
        Me.frmPointLine.ResumeLayout(False)
        Me.frmPointLine.PerformLayout()
        CType(Me.PictLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
