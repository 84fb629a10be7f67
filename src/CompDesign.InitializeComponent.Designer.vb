Partial Class CompDesign
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.lblSecReo = New System.Windows.Forms.Label()
		Me._lblPointLoadNo_11 = New System.Windows.Forms.Label()
		Me._lblPointLoadNo_10 = New System.Windows.Forms.Label()
		Me._lblPointLoadNo_9 = New System.Windows.Forms.Label()
		Me._lblPointLoadNo_8 = New System.Windows.Forms.Label()
		Me._lblPointLoadNo_7 = New System.Windows.Forms.Label()
		Me._lblPointLoadNo_6 = New System.Windows.Forms.Label()
		Me._lblPointLoadNo_5 = New System.Windows.Forms.Label()
		Me._lblPointLoadNo_4 = New System.Windows.Forms.Label()
		Me._lblPointLoadNo_3 = New System.Windows.Forms.Label()
		Me._lblPointLoadNo_2 = New System.Windows.Forms.Label()
		Me.lblPunchShearCap = New System.Windows.Forms.Label()
		Me.lblPunchShear = New System.Windows.Forms.Label()
		Me.lblBeamFlexCrack = New System.Windows.Forms.Label()
		Me.lblPosMomOK = New System.Windows.Forms.Label()
		Me.lblCompositeDefOK = New System.Windows.Forms.Label()
		Me.lblFireDesOK = New System.Windows.Forms.Label()
		Me.lblFERReqd = New System.Windows.Forms.Label()
		Me.lblAsec = New System.Windows.Forms.Label()
		Me.lblPosMomCapDef = New System.Windows.Forms.Label()
		Me.lblShortTermMom = New System.Windows.Forms.Label()
		Me.lblMaxDef1 = New System.Windows.Forms.Label()
		Me.lblDef = New System.Windows.Forms.Label()
		Me.lblSlabFlexCrack = New System.Windows.Forms.Label()
		Me.lblShearOK = New System.Windows.Forms.Label()
		Me.lblShearCap = New System.Windows.Forms.Label()
		Me.lblShear = New System.Windows.Forms.Label()
		Me.lblNegMomOK = New System.Windows.Forms.Label()
		Me.lblNegMomCap = New System.Windows.Forms.Label()
		Me.lblNegReo = New System.Windows.Forms.Label()
		Me.lblNegMom = New System.Windows.Forms.Label()
		Me.lblPosMomCap = New System.Windows.Forms.Label()
		Me.lblPosMom = New System.Windows.Forms.Label()
		Me.BacktoGraph = New System.Windows.Forms.Button()
		Me.BacktoSpans = New System.Windows.Forms.Button()
		Me._txtNegReo_1 = New System.Windows.Forms.Label()
		Me._txtNegReo_2 = New System.Windows.Forms.Label()
		Me._txtNegReo_3 = New System.Windows.Forms.Label()
		Me._txtNegReo_4 = New System.Windows.Forms.Label()
		Me._txtNegReo_5 = New System.Windows.Forms.Label()
		Me._txtNegReo_6 = New System.Windows.Forms.Label()
		Me._txtNegReo_7 = New System.Windows.Forms.Label()
		Me._txtNegReo_8 = New System.Windows.Forms.Label()
		Me._txtNegReo_9 = New System.Windows.Forms.Label()
		Me._txtNegReo_10 = New System.Windows.Forms.Label()
		Me._txtNegReo_11 = New System.Windows.Forms.Label()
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
		Me._lblSpan_10 = New System.Windows.Forms.Label()
		Me._lblSpan_9 = New System.Windows.Forms.Label()
		Me._lblSpan_8 = New System.Windows.Forms.Label()
		Me._lblSpan_7 = New System.Windows.Forms.Label()
		Me._lblSpan_6 = New System.Windows.Forms.Label()
		Me._lblSpan_5 = New System.Windows.Forms.Label()
		Me._lblSpan_4 = New System.Windows.Forms.Label()
		Me._lblSpan_3 = New System.Windows.Forms.Label()
		Me._lblSpan_2 = New System.Windows.Forms.Label()
		Me._lblSpan_1 = New System.Windows.Forms.Label()
		Me._lblSupportNo_11 = New System.Windows.Forms.Label()
		Me._lblSupportNo_10 = New System.Windows.Forms.Label()
		Me._lblSupportNo_9 = New System.Windows.Forms.Label()
		Me._lblSupportNo_8 = New System.Windows.Forms.Label()
		Me._lblSupportNo_7 = New System.Windows.Forms.Label()
		Me._lblSupportNo_6 = New System.Windows.Forms.Label()
		Me._lblSupportNo_5 = New System.Windows.Forms.Label()
		Me._lblSupportNo_4 = New System.Windows.Forms.Label()
		Me._lblSupportNo_3 = New System.Windows.Forms.Label()
		Me._lblSupportNo_2 = New System.Windows.Forms.Label()
		Me._lblSupportNo_1 = New System.Windows.Forms.Label()
		Me._txtPosMom_1 = New System.Windows.Forms.Label()
		Me._txtPosMom_2 = New System.Windows.Forms.Label()
		Me._txtPosMom_3 = New System.Windows.Forms.Label()
		Me._txtPosMom_4 = New System.Windows.Forms.Label()
		Me._txtPosMom_5 = New System.Windows.Forms.Label()
		Me._txtPosMom_6 = New System.Windows.Forms.Label()
		Me._txtPosMom_7 = New System.Windows.Forms.Label()
		Me._txtPosMom_8 = New System.Windows.Forms.Label()
		Me._txtPosMom_9 = New System.Windows.Forms.Label()
		Me._txtPosMom_10 = New System.Windows.Forms.Label()
		Me._txtPosMomCap_1 = New System.Windows.Forms.Label()
		Me._txtPosMomCap_2 = New System.Windows.Forms.Label()
		Me._txtPosMomCap_3 = New System.Windows.Forms.Label()
		Me._txtPosMomCap_4 = New System.Windows.Forms.Label()
		Me._txtPosMomCap_5 = New System.Windows.Forms.Label()
		Me._txtPosMomCap_6 = New System.Windows.Forms.Label()
		Me._txtPosMomCap_7 = New System.Windows.Forms.Label()
		Me._txtPosMomCap_8 = New System.Windows.Forms.Label()
		Me._txtPosMomCap_9 = New System.Windows.Forms.Label()
		Me._txtPosMomCap_10 = New System.Windows.Forms.Label()
		Me._txtPosMomOK_1 = New System.Windows.Forms.Label()
		Me._txtPosMomOK_2 = New System.Windows.Forms.Label()
		Me._txtPosMomOK_3 = New System.Windows.Forms.Label()
		Me._txtPosMomOK_4 = New System.Windows.Forms.Label()
		Me._txtPosMomOK_5 = New System.Windows.Forms.Label()
		Me._txtPosMomOK_6 = New System.Windows.Forms.Label()
		Me._txtPosMomOK_7 = New System.Windows.Forms.Label()
		Me._txtPosMomOK_8 = New System.Windows.Forms.Label()
		Me._txtPosMomOK_9 = New System.Windows.Forms.Label()
		Me._txtPosMomOK_10 = New System.Windows.Forms.Label()
		Me._txtDef_1 = New System.Windows.Forms.Label()
		Me._txtDef_2 = New System.Windows.Forms.Label()
		Me._txtDef_3 = New System.Windows.Forms.Label()
		Me._txtDef_4 = New System.Windows.Forms.Label()
		Me._txtDef_5 = New System.Windows.Forms.Label()
		Me._txtDef_6 = New System.Windows.Forms.Label()
		Me._txtDef_7 = New System.Windows.Forms.Label()
		Me._txtDef_8 = New System.Windows.Forms.Label()
		Me._txtDef_9 = New System.Windows.Forms.Label()
		Me._txtDef_10 = New System.Windows.Forms.Label()
		Me._txtMaxDef1_1 = New System.Windows.Forms.Label()
		Me._txtMaxDef1_2 = New System.Windows.Forms.Label()
		Me._txtMaxDef1_3 = New System.Windows.Forms.Label()
		Me._txtMaxDef1_4 = New System.Windows.Forms.Label()
		Me._txtMaxDef1_5 = New System.Windows.Forms.Label()
		Me._txtMaxDef1_6 = New System.Windows.Forms.Label()
		Me._txtMaxDef1_7 = New System.Windows.Forms.Label()
		Me._txtMaxDef1_8 = New System.Windows.Forms.Label()
		Me._txtMaxDef1_9 = New System.Windows.Forms.Label()
		Me._txtMaxDef1_10 = New System.Windows.Forms.Label()
		Me._txtCompositeDefOK_1 = New System.Windows.Forms.Label()
		Me._txtCompositeDefOK_2 = New System.Windows.Forms.Label()
		Me._txtCompositeDefOK_3 = New System.Windows.Forms.Label()
		Me._txtCompositeDefOK_4 = New System.Windows.Forms.Label()
		Me._txtCompositeDefOK_5 = New System.Windows.Forms.Label()
		Me._txtCompositeDefOK_6 = New System.Windows.Forms.Label()
		Me._txtCompositeDefOK_7 = New System.Windows.Forms.Label()
		Me._txtCompositeDefOK_8 = New System.Windows.Forms.Label()
		Me._txtCompositeDefOK_9 = New System.Windows.Forms.Label()
		Me._txtCompositeDefOK_10 = New System.Windows.Forms.Label()
		Me._txtPunchShear_1 = New System.Windows.Forms.Label()
		Me._txtPunchShear_2 = New System.Windows.Forms.Label()
		Me._txtPunchShear_3 = New System.Windows.Forms.Label()
		Me._txtPunchShear_4 = New System.Windows.Forms.Label()
		Me._txtPunchShear_5 = New System.Windows.Forms.Label()
		Me._txtPunchShear_6 = New System.Windows.Forms.Label()
		Me._txtPunchShear_7 = New System.Windows.Forms.Label()
		Me._txtPunchShear_8 = New System.Windows.Forms.Label()
		Me._txtPunchShear_9 = New System.Windows.Forms.Label()
		Me._txtPunchShear_10 = New System.Windows.Forms.Label()
		Me._txtPunchShearCap_1 = New System.Windows.Forms.Label()
		Me._txtPunchShearCap_2 = New System.Windows.Forms.Label()
		Me._txtPunchShearCap_3 = New System.Windows.Forms.Label()
		Me._txtPunchShearCap_4 = New System.Windows.Forms.Label()
		Me._txtPunchShearCap_5 = New System.Windows.Forms.Label()
		Me._txtPunchShearCap_6 = New System.Windows.Forms.Label()
		Me._txtPunchShearCap_7 = New System.Windows.Forms.Label()
		Me._txtPunchShearCap_8 = New System.Windows.Forms.Label()
		Me._txtPunchShearCap_9 = New System.Windows.Forms.Label()
		Me._txtPunchShearCap_10 = New System.Windows.Forms.Label()
		Me._txtSecReo_1 = New System.Windows.Forms.Label()
		Me._txtSecReo_2 = New System.Windows.Forms.Label()
		Me._txtSecReo_3 = New System.Windows.Forms.Label()
		Me._txtSecReo_4 = New System.Windows.Forms.Label()
		Me._txtSecReo_5 = New System.Windows.Forms.Label()
		Me._txtSecReo_6 = New System.Windows.Forms.Label()
		Me._txtSecReo_7 = New System.Windows.Forms.Label()
		Me._txtSecReo_8 = New System.Windows.Forms.Label()
		Me._txtSecReo_9 = New System.Windows.Forms.Label()
		Me._txtSecReo_10 = New System.Windows.Forms.Label()
		Me._txtNegMom_1 = New System.Windows.Forms.Label()
		Me._txtNegMom_2 = New System.Windows.Forms.Label()
		Me._txtNegMom_3 = New System.Windows.Forms.Label()
		Me._txtNegMom_4 = New System.Windows.Forms.Label()
		Me._txtNegMom_5 = New System.Windows.Forms.Label()
		Me._txtNegMom_6 = New System.Windows.Forms.Label()
		Me._txtNegMom_7 = New System.Windows.Forms.Label()
		Me._txtNegMom_8 = New System.Windows.Forms.Label()
		Me._txtNegMom_9 = New System.Windows.Forms.Label()
		Me._txtNegMom_10 = New System.Windows.Forms.Label()
		Me._txtNegMom_11 = New System.Windows.Forms.Label()
		Me._txtNegMomCap_1 = New System.Windows.Forms.Label()
		Me._txtNegMomCap_2 = New System.Windows.Forms.Label()
		Me._txtNegMomCap_3 = New System.Windows.Forms.Label()
		Me._txtNegMomCap_4 = New System.Windows.Forms.Label()
		Me._txtNegMomCap_5 = New System.Windows.Forms.Label()
		Me._txtNegMomCap_6 = New System.Windows.Forms.Label()
		Me._txtNegMomCap_7 = New System.Windows.Forms.Label()
		Me._txtNegMomCap_8 = New System.Windows.Forms.Label()
		Me._txtNegMomCap_9 = New System.Windows.Forms.Label()
		Me._txtNegMomCap_10 = New System.Windows.Forms.Label()
		Me._txtNegMomCap_11 = New System.Windows.Forms.Label()
		Me._txtNegMomOK_1 = New System.Windows.Forms.Label()
		Me._txtNegMomOK_2 = New System.Windows.Forms.Label()
		Me._txtNegMomOK_3 = New System.Windows.Forms.Label()
		Me._txtNegMomOK_4 = New System.Windows.Forms.Label()
		Me._txtNegMomOK_5 = New System.Windows.Forms.Label()
		Me._txtNegMomOK_6 = New System.Windows.Forms.Label()
		Me._txtNegMomOK_7 = New System.Windows.Forms.Label()
		Me._txtNegMomOK_8 = New System.Windows.Forms.Label()
		Me._txtNegMomOK_9 = New System.Windows.Forms.Label()
		Me._txtNegMomOK_10 = New System.Windows.Forms.Label()
		Me._txtNegMomOK_11 = New System.Windows.Forms.Label()
		Me._txtShear_1 = New System.Windows.Forms.Label()
		Me._txtShear_2 = New System.Windows.Forms.Label()
		Me._txtShear_3 = New System.Windows.Forms.Label()
		Me._txtShear_4 = New System.Windows.Forms.Label()
		Me._txtShear_5 = New System.Windows.Forms.Label()
		Me._txtShear_6 = New System.Windows.Forms.Label()
		Me._txtShear_7 = New System.Windows.Forms.Label()
		Me._txtShear_8 = New System.Windows.Forms.Label()
		Me._txtShear_9 = New System.Windows.Forms.Label()
		Me._txtShear_10 = New System.Windows.Forms.Label()
		Me._txtShear_11 = New System.Windows.Forms.Label()
		Me._txtShearCap_1 = New System.Windows.Forms.Label()
		Me._txtShearCap_2 = New System.Windows.Forms.Label()
		Me._txtShearCap_3 = New System.Windows.Forms.Label()
		Me._txtShearCap_4 = New System.Windows.Forms.Label()
		Me._txtShearCap_5 = New System.Windows.Forms.Label()
		Me._txtShearCap_6 = New System.Windows.Forms.Label()
		Me._txtShearCap_7 = New System.Windows.Forms.Label()
		Me._txtShearCap_8 = New System.Windows.Forms.Label()
		Me._txtShearCap_9 = New System.Windows.Forms.Label()
		Me._txtShearCap_10 = New System.Windows.Forms.Label()
		Me._txtShearCap_11 = New System.Windows.Forms.Label()
		Me._txtShearOK_1 = New System.Windows.Forms.Label()
		Me._txtShearOK_2 = New System.Windows.Forms.Label()
		Me._txtShearOK_3 = New System.Windows.Forms.Label()
		Me._txtShearOK_4 = New System.Windows.Forms.Label()
		Me._txtShearOK_5 = New System.Windows.Forms.Label()
		Me._txtShearOK_6 = New System.Windows.Forms.Label()
		Me._txtShearOK_7 = New System.Windows.Forms.Label()
		Me._txtShearOK_8 = New System.Windows.Forms.Label()
		Me._txtShearOK_9 = New System.Windows.Forms.Label()
		Me._txtShearOK_10 = New System.Windows.Forms.Label()
		Me._txtShearOK_11 = New System.Windows.Forms.Label()
		Me._txtSlabFlexCrack_1 = New System.Windows.Forms.Label()
		Me._txtSlabFlexCrack_2 = New System.Windows.Forms.Label()
		Me._txtSlabFlexCrack_3 = New System.Windows.Forms.Label()
		Me._txtSlabFlexCrack_4 = New System.Windows.Forms.Label()
		Me._txtSlabFlexCrack_5 = New System.Windows.Forms.Label()
		Me._txtSlabFlexCrack_6 = New System.Windows.Forms.Label()
		Me._txtSlabFlexCrack_7 = New System.Windows.Forms.Label()
		Me._txtSlabFlexCrack_8 = New System.Windows.Forms.Label()
		Me._txtSlabFlexCrack_9 = New System.Windows.Forms.Label()
		Me._txtSlabFlexCrack_10 = New System.Windows.Forms.Label()
		Me._txtSlabFlexCrack_11 = New System.Windows.Forms.Label()
		Me._txtBeamFlexCrack_1 = New System.Windows.Forms.Label()
		Me._txtBeamFlexCrack_2 = New System.Windows.Forms.Label()
		Me._txtBeamFlexCrack_3 = New System.Windows.Forms.Label()
		Me._txtBeamFlexCrack_4 = New System.Windows.Forms.Label()
		Me._txtBeamFlexCrack_5 = New System.Windows.Forms.Label()
		Me._txtBeamFlexCrack_6 = New System.Windows.Forms.Label()
		Me._txtBeamFlexCrack_7 = New System.Windows.Forms.Label()
		Me._txtBeamFlexCrack_8 = New System.Windows.Forms.Label()
		Me._txtBeamFlexCrack_9 = New System.Windows.Forms.Label()
		Me._txtBeamFlexCrack_10 = New System.Windows.Forms.Label()
		Me._txtBeamFlexCrack_11 = New System.Windows.Forms.Label()
		Me._txtShortTermMom_1 = New System.Windows.Forms.Label()
		Me._txtShortTermMom_2 = New System.Windows.Forms.Label()
		Me._txtShortTermMom_3 = New System.Windows.Forms.Label()
		Me._txtShortTermMom_4 = New System.Windows.Forms.Label()
		Me._txtShortTermMom_5 = New System.Windows.Forms.Label()
		Me._txtShortTermMom_6 = New System.Windows.Forms.Label()
		Me._txtShortTermMom_7 = New System.Windows.Forms.Label()
		Me._txtShortTermMom_8 = New System.Windows.Forms.Label()
		Me._txtShortTermMom_9 = New System.Windows.Forms.Label()
		Me._txtShortTermMom_10 = New System.Windows.Forms.Label()
		Me._txtPosMomCapDef_1 = New System.Windows.Forms.Label()
		Me._txtPosMomCapDef_2 = New System.Windows.Forms.Label()
		Me._txtPosMomCapDef_3 = New System.Windows.Forms.Label()
		Me._txtPosMomCapDef_4 = New System.Windows.Forms.Label()
		Me._txtPosMomCapDef_5 = New System.Windows.Forms.Label()
		Me._txtPosMomCapDef_6 = New System.Windows.Forms.Label()
		Me._txtPosMomCapDef_7 = New System.Windows.Forms.Label()
		Me._txtPosMomCapDef_8 = New System.Windows.Forms.Label()
		Me._txtPosMomCapDef_9 = New System.Windows.Forms.Label()
		Me._txtPosMomCapDef_10 = New System.Windows.Forms.Label()
		Me._txtAsec_1 = New System.Windows.Forms.Label()
		Me._txtAsec_2 = New System.Windows.Forms.Label()
		Me._txtAsec_3 = New System.Windows.Forms.Label()
		Me._txtAsec_4 = New System.Windows.Forms.Label()
		Me._txtAsec_5 = New System.Windows.Forms.Label()
		Me._txtAsec_6 = New System.Windows.Forms.Label()
		Me._txtAsec_7 = New System.Windows.Forms.Label()
		Me._txtAsec_8 = New System.Windows.Forms.Label()
		Me._txtAsec_9 = New System.Windows.Forms.Label()
		Me._txtAsec_10 = New System.Windows.Forms.Label()
		Me._txtFERReqd_1 = New System.Windows.Forms.Label()
		Me._txtFERReqd_2 = New System.Windows.Forms.Label()
		Me._txtFERReqd_3 = New System.Windows.Forms.Label()
		Me._txtFERReqd_4 = New System.Windows.Forms.Label()
		Me._txtFERReqd_5 = New System.Windows.Forms.Label()
		Me._txtFERReqd_6 = New System.Windows.Forms.Label()
		Me._txtFERReqd_7 = New System.Windows.Forms.Label()
		Me._txtFERReqd_8 = New System.Windows.Forms.Label()
		Me._txtFERReqd_9 = New System.Windows.Forms.Label()
		Me._txtFERReqd_10 = New System.Windows.Forms.Label()
		Me._txtFireDesOK_1 = New System.Windows.Forms.Label()
		Me._txtFireDesOK_2 = New System.Windows.Forms.Label()
		Me._txtFireDesOK_3 = New System.Windows.Forms.Label()
		Me._txtFireDesOK_4 = New System.Windows.Forms.Label()
		Me._txtFireDesOK_5 = New System.Windows.Forms.Label()
		Me._txtFireDesOK_6 = New System.Windows.Forms.Label()
		Me._txtFireDesOK_7 = New System.Windows.Forms.Label()
		Me._txtFireDesOK_8 = New System.Windows.Forms.Label()
		Me._txtFireDesOK_9 = New System.Windows.Forms.Label()
		Me._txtFireDesOK_10 = New System.Windows.Forms.Label()
		Me._lblPointLoadNo_12 = New System.Windows.Forms.Label()
		Me._txtPunchShear_11 = New System.Windows.Forms.Label()
		Me._txtPunchShearCap_11 = New System.Windows.Forms.Label()
		Me._txtSecReo_11 = New System.Windows.Forms.Label()
		Me.BacktoCompInput = New System.Windows.Forms.Button()
		Me.txtInputInfo = New System.Windows.Forms.TextBox()
		Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
		Me.cmdCapture = New System.Windows.Forms.Button()
		Me.cmdPrintForm = New System.Windows.Forms.Button()
		Me.Picture1 = New System.Windows.Forms.PictureBox()
		Me.PictLogo = New System.Windows.Forms.PictureBox()
		Me._lblPointLoadNo_1 = New System.Windows.Forms.Label()
		Me.lblFireDesign = New System.Windows.Forms.Label()
		Me.lblSecondReo = New System.Windows.Forms.Label()
		Me.lblNegMomComposite = New System.Windows.Forms.Label()
		Me.lblSlabDepthTitle = New System.Windows.Forms.Label()
		Me.lblSpanLength = New System.Windows.Forms.Label()
		Me.lblStageIIb = New System.Windows.Forms.Label()
		Me.lblSupportNoTitle = New System.Windows.Forms.Label()
		Me.lblStageIIa = New System.Windows.Forms.Label()
		Me._lblSpanNo_10 = New System.Windows.Forms.Label()
		Me._lblSpanNo_9 = New System.Windows.Forms.Label()
		Me._lblSpanNo_8 = New System.Windows.Forms.Label()
		Me._lblSpanNo_7 = New System.Windows.Forms.Label()
		Me._lblSpanNo_6 = New System.Windows.Forms.Label()
		Me._lblSpanNo_5 = New System.Windows.Forms.Label()
		Me._lblSpanNo_4 = New System.Windows.Forms.Label()
		Me._lblSpanNo_3 = New System.Windows.Forms.Label()
		Me._lblSpanNo_2 = New System.Windows.Forms.Label()
		Me._lblSpanNo_1 = New System.Windows.Forms.Label()
		Me.lblSpanNumber = New System.Windows.Forms.Label()
		Me.lblProjectName = New System.Windows.Forms.Label()
		Me.lblProject = New System.Windows.Forms.Label()
		Me.panelCover = New System.Windows.Forms.TextBox()
		Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
		Me.PrintMenuItem = New System.Windows.Forms.ToolStripDropDownButton()
		Me.FormPrint = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolSummary = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolSummaryInput = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolSummaryNoInput = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolAudit = New System.Windows.Forms.ToolStripMenuItem()
		Me.Help = New System.Windows.Forms.ToolStripButton()
		Me.panelCoverComposite = New System.Windows.Forms.Panel()
		Me.StatusLabelDes2 = New System.Windows.Forms.ToolStripStatusLabel()
		Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
		Me.lblReport = New System.Windows.Forms.Label()
		CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PictLogo, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.ToolStrip1.SuspendLayout()
		Me.StatusStrip1.SuspendLayout()
		Me.SuspendLayout()
		'
		'lblSecReo
		'
		Me.lblSecReo.BackColor = System.Drawing.Color.Transparent
		Me.lblSecReo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblSecReo.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblSecReo.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblSecReo.ForeColor = System.Drawing.Color.Black
		Me.lblSecReo.Location = New System.Drawing.Point(8, 442)
		Me.lblSecReo.Name = "lblSecReo"
		Me.lblSecReo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblSecReo.Size = New System.Drawing.Size(219, 16)
		Me.lblSecReo.TabIndex = 405
		Me.lblSecReo.Text = "Transvrs reo across eff width (mm2/m)"
		Me.ToolTip1.SetToolTip(Me.lblSecReo, "The amount of normal ductility reinforcement required across the span along the e" &
        "ffective slab width where the load acts.")
		Me.lblSecReo.Visible = False
		'
		'_lblPointLoadNo_11
		'
		Me._lblPointLoadNo_11.BackColor = System.Drawing.Color.Gainsboro
		Me._lblPointLoadNo_11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblPointLoadNo_11.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblPointLoadNo_11.Font = New System.Drawing.Font("Arial", 8.25!)
		Me._lblPointLoadNo_11.ForeColor = System.Drawing.Color.Black
		Me._lblPointLoadNo_11.Location = New System.Drawing.Point(713, 394)
		Me._lblPointLoadNo_11.Name = "_lblPointLoadNo_11"
		Me._lblPointLoadNo_11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblPointLoadNo_11.Size = New System.Drawing.Size(54, 17)
		Me._lblPointLoadNo_11.TabIndex = 403
		Me._lblPointLoadNo_11.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ToolTip1.SetToolTip(Me._lblPointLoadNo_11, "The point load number")
		'
		'_lblPointLoadNo_10
		'
		Me._lblPointLoadNo_10.BackColor = System.Drawing.Color.Gainsboro
		Me._lblPointLoadNo_10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblPointLoadNo_10.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblPointLoadNo_10.Font = New System.Drawing.Font("Arial", 8.25!)
		Me._lblPointLoadNo_10.ForeColor = System.Drawing.Color.Black
		Me._lblPointLoadNo_10.Location = New System.Drawing.Point(659, 394)
		Me._lblPointLoadNo_10.Name = "_lblPointLoadNo_10"
		Me._lblPointLoadNo_10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblPointLoadNo_10.Size = New System.Drawing.Size(54, 17)
		Me._lblPointLoadNo_10.TabIndex = 402
		Me._lblPointLoadNo_10.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ToolTip1.SetToolTip(Me._lblPointLoadNo_10, "The point load number")
		'
		'_lblPointLoadNo_9
		'
		Me._lblPointLoadNo_9.BackColor = System.Drawing.Color.Gainsboro
		Me._lblPointLoadNo_9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblPointLoadNo_9.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblPointLoadNo_9.Font = New System.Drawing.Font("Arial", 8.25!)
		Me._lblPointLoadNo_9.ForeColor = System.Drawing.Color.Black
		Me._lblPointLoadNo_9.Location = New System.Drawing.Point(605, 394)
		Me._lblPointLoadNo_9.Name = "_lblPointLoadNo_9"
		Me._lblPointLoadNo_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblPointLoadNo_9.Size = New System.Drawing.Size(54, 17)
		Me._lblPointLoadNo_9.TabIndex = 401
		Me._lblPointLoadNo_9.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ToolTip1.SetToolTip(Me._lblPointLoadNo_9, "The point load number")
		'
		'_lblPointLoadNo_8
		'
		Me._lblPointLoadNo_8.BackColor = System.Drawing.Color.Gainsboro
		Me._lblPointLoadNo_8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblPointLoadNo_8.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblPointLoadNo_8.Font = New System.Drawing.Font("Arial", 8.25!)
		Me._lblPointLoadNo_8.ForeColor = System.Drawing.Color.Black
		Me._lblPointLoadNo_8.Location = New System.Drawing.Point(551, 394)
		Me._lblPointLoadNo_8.Name = "_lblPointLoadNo_8"
		Me._lblPointLoadNo_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblPointLoadNo_8.Size = New System.Drawing.Size(54, 17)
		Me._lblPointLoadNo_8.TabIndex = 400
		Me._lblPointLoadNo_8.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ToolTip1.SetToolTip(Me._lblPointLoadNo_8, "The point load number")
		'
		'_lblPointLoadNo_7
		'
		Me._lblPointLoadNo_7.BackColor = System.Drawing.Color.Gainsboro
		Me._lblPointLoadNo_7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblPointLoadNo_7.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblPointLoadNo_7.Font = New System.Drawing.Font("Arial", 8.25!)
		Me._lblPointLoadNo_7.ForeColor = System.Drawing.Color.Black
		Me._lblPointLoadNo_7.Location = New System.Drawing.Point(497, 394)
		Me._lblPointLoadNo_7.Name = "_lblPointLoadNo_7"
		Me._lblPointLoadNo_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblPointLoadNo_7.Size = New System.Drawing.Size(54, 17)
		Me._lblPointLoadNo_7.TabIndex = 399
		Me._lblPointLoadNo_7.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ToolTip1.SetToolTip(Me._lblPointLoadNo_7, "The point load number")
		'
		'_lblPointLoadNo_6
		'
		Me._lblPointLoadNo_6.BackColor = System.Drawing.Color.Gainsboro
		Me._lblPointLoadNo_6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblPointLoadNo_6.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblPointLoadNo_6.Font = New System.Drawing.Font("Arial", 8.25!)
		Me._lblPointLoadNo_6.ForeColor = System.Drawing.Color.Black
		Me._lblPointLoadNo_6.Location = New System.Drawing.Point(443, 394)
		Me._lblPointLoadNo_6.Name = "_lblPointLoadNo_6"
		Me._lblPointLoadNo_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblPointLoadNo_6.Size = New System.Drawing.Size(54, 17)
		Me._lblPointLoadNo_6.TabIndex = 398
		Me._lblPointLoadNo_6.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ToolTip1.SetToolTip(Me._lblPointLoadNo_6, "The point load number")
		'
		'_lblPointLoadNo_5
		'
		Me._lblPointLoadNo_5.BackColor = System.Drawing.Color.Gainsboro
		Me._lblPointLoadNo_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblPointLoadNo_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblPointLoadNo_5.Font = New System.Drawing.Font("Arial", 8.25!)
		Me._lblPointLoadNo_5.ForeColor = System.Drawing.Color.Black
		Me._lblPointLoadNo_5.Location = New System.Drawing.Point(389, 394)
		Me._lblPointLoadNo_5.Name = "_lblPointLoadNo_5"
		Me._lblPointLoadNo_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblPointLoadNo_5.Size = New System.Drawing.Size(54, 17)
		Me._lblPointLoadNo_5.TabIndex = 397
		Me._lblPointLoadNo_5.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ToolTip1.SetToolTip(Me._lblPointLoadNo_5, "The point load number")
		'
		'_lblPointLoadNo_4
		'
		Me._lblPointLoadNo_4.BackColor = System.Drawing.Color.Gainsboro
		Me._lblPointLoadNo_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblPointLoadNo_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblPointLoadNo_4.Font = New System.Drawing.Font("Arial", 8.25!)
		Me._lblPointLoadNo_4.ForeColor = System.Drawing.Color.Black
		Me._lblPointLoadNo_4.Location = New System.Drawing.Point(335, 394)
		Me._lblPointLoadNo_4.Name = "_lblPointLoadNo_4"
		Me._lblPointLoadNo_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblPointLoadNo_4.Size = New System.Drawing.Size(54, 17)
		Me._lblPointLoadNo_4.TabIndex = 396
		Me._lblPointLoadNo_4.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ToolTip1.SetToolTip(Me._lblPointLoadNo_4, "The point load number")
		'
		'_lblPointLoadNo_3
		'
		Me._lblPointLoadNo_3.BackColor = System.Drawing.Color.Gainsboro
		Me._lblPointLoadNo_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblPointLoadNo_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblPointLoadNo_3.Font = New System.Drawing.Font("Arial", 8.25!)
		Me._lblPointLoadNo_3.ForeColor = System.Drawing.Color.Black
		Me._lblPointLoadNo_3.Location = New System.Drawing.Point(281, 394)
		Me._lblPointLoadNo_3.Name = "_lblPointLoadNo_3"
		Me._lblPointLoadNo_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblPointLoadNo_3.Size = New System.Drawing.Size(54, 17)
		Me._lblPointLoadNo_3.TabIndex = 395
		Me._lblPointLoadNo_3.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ToolTip1.SetToolTip(Me._lblPointLoadNo_3, "The point load number")
		'
		'_lblPointLoadNo_2
		'
		Me._lblPointLoadNo_2.BackColor = System.Drawing.Color.Gainsboro
		Me._lblPointLoadNo_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblPointLoadNo_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblPointLoadNo_2.Font = New System.Drawing.Font("Arial", 8.25!)
		Me._lblPointLoadNo_2.ForeColor = System.Drawing.Color.Black
		Me._lblPointLoadNo_2.Location = New System.Drawing.Point(227, 394)
		Me._lblPointLoadNo_2.Name = "_lblPointLoadNo_2"
		Me._lblPointLoadNo_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblPointLoadNo_2.Size = New System.Drawing.Size(54, 17)
		Me._lblPointLoadNo_2.TabIndex = 394
		Me._lblPointLoadNo_2.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ToolTip1.SetToolTip(Me._lblPointLoadNo_2, "The point load number")
		'
		'lblPunchShearCap
		'
		Me.lblPunchShearCap.BackColor = System.Drawing.Color.Transparent
		Me.lblPunchShearCap.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblPunchShearCap.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblPunchShearCap.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblPunchShearCap.ForeColor = System.Drawing.Color.Black
		Me.lblPunchShearCap.Location = New System.Drawing.Point(8, 426)
		Me.lblPunchShearCap.Name = "lblPunchShearCap"
		Me.lblPunchShearCap.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblPunchShearCap.Size = New System.Drawing.Size(219, 16)
		Me.lblPunchShearCap.TabIndex = 372
		Me.lblPunchShearCap.Text = "Punching Shear Capacity (kN)"
		Me.ToolTip1.SetToolTip(Me.lblPunchShearCap, "The punching shear capacity based on the critical perimeter at a distance of aver" &
        "age eff depth/2 from loaded area")
		Me.lblPunchShearCap.Visible = False
		'
		'lblPunchShear
		'
		Me.lblPunchShear.BackColor = System.Drawing.Color.Transparent
		Me.lblPunchShear.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblPunchShear.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblPunchShear.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblPunchShear.ForeColor = System.Drawing.Color.Black
		Me.lblPunchShear.Location = New System.Drawing.Point(8, 410)
		Me.lblPunchShear.Name = "lblPunchShear"
		Me.lblPunchShear.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblPunchShear.Size = New System.Drawing.Size(219, 16)
		Me.lblPunchShear.TabIndex = 371
		Me.lblPunchShear.Text = "Punching Shear (kN)"
		Me.ToolTip1.SetToolTip(Me.lblPunchShear, "The maximum shear force per metre width transferred across the load width.")
		Me.lblPunchShear.Visible = False
		'
		'lblBeamFlexCrack
		'
		Me.lblBeamFlexCrack.BackColor = System.Drawing.Color.Transparent
		Me.lblBeamFlexCrack.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblBeamFlexCrack.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblBeamFlexCrack.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblBeamFlexCrack.ForeColor = System.Drawing.Color.Black
		Me.lblBeamFlexCrack.Location = New System.Drawing.Point(8, 366)
		Me.lblBeamFlexCrack.Name = "lblBeamFlexCrack"
		Me.lblBeamFlexCrack.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblBeamFlexCrack.Size = New System.Drawing.Size(160, 16)
		Me.lblBeamFlexCrack.TabIndex = 370
		Me.lblBeamFlexCrack.Text = "Beam Flx Cr(Dia @ spcng) (mm)"
		Me.ToolTip1.SetToolTip(Me.lblBeamFlexCrack, "The bar diameter and spacing required in band beams to satisfy flexural cracking c" &
        "riteria.")
		Me.lblBeamFlexCrack.Visible = False
		'
		'lblPosMomOK
		'
		Me.lblPosMomOK.BackColor = System.Drawing.Color.Transparent
		Me.lblPosMomOK.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblPosMomOK.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblPosMomOK.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblPosMomOK.ForeColor = System.Drawing.Color.Black
		Me.lblPosMomOK.Location = New System.Drawing.Point(8, 157)
		Me.lblPosMomOK.Name = "lblPosMomOK"
		Me.lblPosMomOK.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblPosMomOK.Size = New System.Drawing.Size(193, 16)
		Me.lblPosMomOK.TabIndex = 344
		Me.lblPosMomOK.Text = "OK?"
		Me.ToolTip1.SetToolTip(Me.lblPosMomOK, "Design OK or NOT OK")
		'
		'lblCompositeDefOK
		'
		Me.lblCompositeDefOK.BackColor = System.Drawing.Color.Transparent
		Me.lblCompositeDefOK.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblCompositeDefOK.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblCompositeDefOK.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblCompositeDefOK.ForeColor = System.Drawing.Color.Black
		Me.lblCompositeDefOK.Location = New System.Drawing.Point(8, 523)
		Me.lblCompositeDefOK.Name = "lblCompositeDefOK"
		Me.lblCompositeDefOK.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblCompositeDefOK.Size = New System.Drawing.Size(193, 16)
		Me.lblCompositeDefOK.TabIndex = 330
		Me.lblCompositeDefOK.Text = "OK?"
		Me.ToolTip1.SetToolTip(Me.lblCompositeDefOK, "Design OK or NOT OK")
		'
		'lblFireDesOK
		'
		Me.lblFireDesOK.BackColor = System.Drawing.Color.Transparent
		Me.lblFireDesOK.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblFireDesOK.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblFireDesOK.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblFireDesOK.ForeColor = System.Drawing.Color.Black
		Me.lblFireDesOK.Location = New System.Drawing.Point(8, 657)
		Me.lblFireDesOK.Name = "lblFireDesOK"
		Me.lblFireDesOK.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblFireDesOK.Size = New System.Drawing.Size(193, 16)
		Me.lblFireDesOK.TabIndex = 317
		Me.lblFireDesOK.Text = "Design OK?"
		Me.ToolTip1.SetToolTip(Me.lblFireDesOK, "Maximum moment and shear interaction constant.")
		'
		'lblFERReqd
		'
		Me.lblFERReqd.BackColor = System.Drawing.Color.Transparent
		Me.lblFERReqd.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblFERReqd.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblFERReqd.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblFERReqd.ForeColor = System.Drawing.Color.Black
		Me.lblFERReqd.Location = New System.Drawing.Point(8, 641)
		Me.lblFERReqd.Name = "lblFERReqd"
		Me.lblFERReqd.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblFERReqd.Size = New System.Drawing.Size(193, 16)
		Me.lblFERReqd.TabIndex = 316
		Me.lblFERReqd.Text = "Additional fire reo req'd (mm2/m)"
		Me.ToolTip1.SetToolTip(Me.lblFERReqd, "Moment and shear interaction constant.")
		'
		'lblAsec
		'
		Me.lblAsec.BackColor = System.Drawing.Color.Transparent
		Me.lblAsec.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblAsec.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblAsec.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblAsec.ForeColor = System.Drawing.Color.Black
		Me.lblAsec.Location = New System.Drawing.Point(8, 609)
		Me.lblAsec.Name = "lblAsec"
		Me.lblAsec.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblAsec.Size = New System.Drawing.Size(193, 16)
		Me.lblAsec.TabIndex = 200
		Me.lblAsec.Text = "Mesh"
		Me.ToolTip1.SetToolTip(Me.lblAsec, "Maximum moment and reaction interaction constant.")
		'
		'lblPosMomCapDef
		'
		Me.lblPosMomCapDef.BackColor = System.Drawing.Color.Transparent
		Me.lblPosMomCapDef.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblPosMomCapDef.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblPosMomCapDef.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblPosMomCapDef.ForeColor = System.Drawing.Color.Black
		Me.lblPosMomCapDef.Location = New System.Drawing.Point(8, 593)
		Me.lblPosMomCapDef.Name = "lblPosMomCapDef"
		Me.lblPosMomCapDef.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblPosMomCapDef.Size = New System.Drawing.Size(193, 16)
		Me.lblPosMomCapDef.TabIndex = 199
		Me.lblPosMomCapDef.Text = "Pos mom cap for deflctn check (kNm)"
		Me.ToolTip1.SetToolTip(Me.lblPosMomCapDef, "Moment and reaction interaction constant.")
		'
		'lblShortTermMom
		'
		Me.lblShortTermMom.BackColor = System.Drawing.Color.Transparent
		Me.lblShortTermMom.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblShortTermMom.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblShortTermMom.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblShortTermMom.ForeColor = System.Drawing.Color.Black
		Me.lblShortTermMom.Location = New System.Drawing.Point(8, 577)
		Me.lblShortTermMom.Name = "lblShortTermMom"
		Me.lblShortTermMom.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblShortTermMom.Size = New System.Drawing.Size(193, 16)
		Me.lblShortTermMom.TabIndex = 198
		Me.lblShortTermMom.Text = "Critical short term pos. moment (kNm)"
		Me.ToolTip1.SetToolTip(Me.lblShortTermMom, "Reaction capacity.")
		'
		'lblMaxDef1
		'
		Me.lblMaxDef1.BackColor = System.Drawing.Color.Transparent
		Me.lblMaxDef1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblMaxDef1.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblMaxDef1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblMaxDef1.ForeColor = System.Drawing.Color.Black
		Me.lblMaxDef1.Location = New System.Drawing.Point(8, 507)
		Me.lblMaxDef1.Name = "lblMaxDef1"
		Me.lblMaxDef1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblMaxDef1.Size = New System.Drawing.Size(193, 16)
		Me.lblMaxDef1.TabIndex = 173
		Me.lblMaxDef1.Text = "Max. deflection allowed (mm)"
		Me.ToolTip1.SetToolTip(Me.lblMaxDef1, "Positive moment capacity.")
		'
		'lblDef
		'
		Me.lblDef.BackColor = System.Drawing.Color.Transparent
		Me.lblDef.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblDef.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblDef.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblDef.ForeColor = System.Drawing.Color.Black
		Me.lblDef.Location = New System.Drawing.Point(8, 491)
		Me.lblDef.Name = "lblDef"
		Me.lblDef.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblDef.Size = New System.Drawing.Size(193, 16)
		Me.lblDef.TabIndex = 163
		Me.lblDef.Text = "Long term deflection (mm)"
		Me.ToolTip1.SetToolTip(Me.lblDef, "Maximum positive moment due to design loads.")
		'
		'lblSlabFlexCrack
		'
		Me.lblSlabFlexCrack.BackColor = System.Drawing.Color.Transparent
		Me.lblSlabFlexCrack.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblSlabFlexCrack.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblSlabFlexCrack.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblSlabFlexCrack.ForeColor = System.Drawing.Color.Black
		Me.lblSlabFlexCrack.Location = New System.Drawing.Point(8, 334)
		Me.lblSlabFlexCrack.Name = "lblSlabFlexCrack"
		Me.lblSlabFlexCrack.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblSlabFlexCrack.Size = New System.Drawing.Size(160, 16)
		Me.lblSlabFlexCrack.TabIndex = 100
		Me.lblSlabFlexCrack.Text = "Flex cr - Bar dia @ spacing"
		Me.ToolTip1.SetToolTip(Me.lblSlabFlexCrack, "Moment and shear interaction constant.")
		'
		'lblShearOK
		'
		Me.lblShearOK.BackColor = System.Drawing.Color.Transparent
		Me.lblShearOK.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblShearOK.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblShearOK.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblShearOK.ForeColor = System.Drawing.Color.Black
		Me.lblShearOK.Location = New System.Drawing.Point(8, 318)
		Me.lblShearOK.Name = "lblShearOK"
		Me.lblShearOK.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblShearOK.Size = New System.Drawing.Size(160, 16)
		Me.lblShearOK.TabIndex = 98
		Me.lblShearOK.Text = "OK?"
		Me.ToolTip1.SetToolTip(Me.lblShearOK, "Max support shear due to design loads.")
		'
		'lblShearCap
		'
		Me.lblShearCap.BackColor = System.Drawing.Color.Transparent
		Me.lblShearCap.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblShearCap.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblShearCap.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblShearCap.ForeColor = System.Drawing.Color.Black
		Me.lblShearCap.Location = New System.Drawing.Point(8, 302)
		Me.lblShearCap.Name = "lblShearCap"
		Me.lblShearCap.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblShearCap.Size = New System.Drawing.Size(160, 16)
		Me.lblShearCap.TabIndex = 96
		Me.lblShearCap.Text = "Shear Capacity (kN)"
		Me.ToolTip1.SetToolTip(Me.lblShearCap, "Maximum moment and reaction interaction constant.")
		'
		'lblShear
		'
		Me.lblShear.BackColor = System.Drawing.Color.Transparent
		Me.lblShear.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblShear.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblShear.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblShear.ForeColor = System.Drawing.Color.Black
		Me.lblShear.Location = New System.Drawing.Point(8, 286)
		Me.lblShear.Name = "lblShear"
		Me.lblShear.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblShear.Size = New System.Drawing.Size(160, 16)
		Me.lblShear.TabIndex = 94
		Me.lblShear.Text = "Max Design Shear (kN)"
		Me.ToolTip1.SetToolTip(Me.lblShear, "Moment and reaction interaction constant.")
		'
		'lblNegMomOK
		'
		Me.lblNegMomOK.BackColor = System.Drawing.Color.Transparent
		Me.lblNegMomOK.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblNegMomOK.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblNegMomOK.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblNegMomOK.ForeColor = System.Drawing.Color.Black
		Me.lblNegMomOK.Location = New System.Drawing.Point(8, 270)
		Me.lblNegMomOK.Name = "lblNegMomOK"
		Me.lblNegMomOK.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblNegMomOK.Size = New System.Drawing.Size(160, 16)
		Me.lblNegMomOK.TabIndex = 92
		Me.lblNegMomOK.Text = "OK?"
		Me.ToolTip1.SetToolTip(Me.lblNegMomOK, "Design OK or NOT OK" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
		'
		'lblNegMomCap
		'
		Me.lblNegMomCap.BackColor = System.Drawing.Color.Transparent
		Me.lblNegMomCap.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblNegMomCap.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblNegMomCap.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblNegMomCap.ForeColor = System.Drawing.Color.Black
		Me.lblNegMomCap.Location = New System.Drawing.Point(8, 254)
		Me.lblNegMomCap.Name = "lblNegMomCap"
		Me.lblNegMomCap.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblNegMomCap.Size = New System.Drawing.Size(160, 16)
		Me.lblNegMomCap.TabIndex = 90
		Me.lblNegMomCap.Text = "Neg. Moment Capacity (kNm)"
		Me.ToolTip1.SetToolTip(Me.lblNegMomCap, "Negative moment capacity")
		'
		'lblNegReo
		'
		Me.lblNegReo.BackColor = System.Drawing.Color.Transparent
		Me.lblNegReo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblNegReo.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblNegReo.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblNegReo.ForeColor = System.Drawing.Color.Black
		Me.lblNegReo.Location = New System.Drawing.Point(8, 238)
		Me.lblNegReo.Name = "lblNegReo"
		Me.lblNegReo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblNegReo.Size = New System.Drawing.Size(160, 16)
		Me.lblNegReo.TabIndex = 78
		Me.lblNegReo.Text = "Area of Negative Reo (mm2/m)"
		Me.ToolTip1.SetToolTip(Me.lblNegReo, "Area of negative reinforcement at supports")
		'
		'lblNegMom
		'
		Me.lblNegMom.BackColor = System.Drawing.Color.Transparent
		Me.lblNegMom.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblNegMom.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblNegMom.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblNegMom.ForeColor = System.Drawing.Color.Black
		Me.lblNegMom.Location = New System.Drawing.Point(8, 222)
		Me.lblNegMom.Name = "lblNegMom"
		Me.lblNegMom.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblNegMom.Size = New System.Drawing.Size(160, 16)
		Me.lblNegMom.TabIndex = 66
		Me.lblNegMom.Text = "Max Des Neg Moment (kNm/m)"
		Me.ToolTip1.SetToolTip(Me.lblNegMom, "Max negative moment due to design loads.")
		'
		'lblPosMomCap
		'
		Me.lblPosMomCap.BackColor = System.Drawing.Color.Transparent
		Me.lblPosMomCap.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblPosMomCap.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblPosMomCap.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblPosMomCap.ForeColor = System.Drawing.Color.Black
		Me.lblPosMomCap.Location = New System.Drawing.Point(8, 141)
		Me.lblPosMomCap.Name = "lblPosMomCap"
		Me.lblPosMomCap.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblPosMomCap.Size = New System.Drawing.Size(193, 16)
		Me.lblPosMomCap.TabIndex = 43
		Me.lblPosMomCap.Text = "Pos. Moment Capacity at CCS (kNm)"
		Me.ToolTip1.SetToolTip(Me.lblPosMomCap, "Positive moment capacity.")
		'
		'lblPosMom
		'
		Me.lblPosMom.BackColor = System.Drawing.Color.Transparent
		Me.lblPosMom.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblPosMom.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblPosMom.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblPosMom.ForeColor = System.Drawing.Color.Black
		Me.lblPosMom.Location = New System.Drawing.Point(8, 125)
		Me.lblPosMom.Name = "lblPosMom"
		Me.lblPosMom.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblPosMom.Size = New System.Drawing.Size(193, 16)
		Me.lblPosMom.TabIndex = 32
		Me.lblPosMom.Text = "Max Positive Moment at CCS (kNm)"
		Me.ToolTip1.SetToolTip(Me.lblPosMom, "Maximum positive moment due to design loads")
		'
		'BacktoGraph
		'
		Me.BacktoGraph.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.BacktoGraph.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.BacktoGraph.Location = New System.Drawing.Point(334, 685)
		Me.BacktoGraph.Name = "BacktoGraph"
		Me.BacktoGraph.Size = New System.Drawing.Size(162, 22)
		Me.BacktoGraph.TabIndex = 747
		Me.BacktoGraph.Text = "<<Graphical Design Results"
		Me.ToolTip1.SetToolTip(Me.BacktoGraph, "Click to return to graphical design results" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
		Me.BacktoGraph.UseVisualStyleBackColor = False
		'
		'BacktoSpans
		'
		Me.BacktoSpans.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.BacktoSpans.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.BacktoSpans.Location = New System.Drawing.Point(8, 685)
		Me.BacktoSpans.Name = "BacktoSpans"
		Me.BacktoSpans.Size = New System.Drawing.Size(143, 22)
		Me.BacktoSpans.TabIndex = 748
		Me.BacktoSpans.Text = "<<Span Input"
		Me.ToolTip1.SetToolTip(Me.BacktoSpans, "Click to return to main span input page")
		Me.BacktoSpans.UseVisualStyleBackColor = False
		'
		'_txtNegReo_1
		'
		Me._txtNegReo_1.BackColor = System.Drawing.Color.White
		Me._txtNegReo_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._txtNegReo_1.Font = New System.Drawing.Font("Arial Narrow", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtNegReo_1.Location = New System.Drawing.Point(168, 238)
		Me._txtNegReo_1.Name = "_txtNegReo_1"
		Me._txtNegReo_1.Size = New System.Drawing.Size(59, 16)
		Me._txtNegReo_1.TabIndex = 544
		Me._txtNegReo_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ToolTip1.SetToolTip(Me._txtNegReo_1, "Area of negative reinforcement at supports")
		'
		'_txtNegReo_2
		'
		Me._txtNegReo_2.BackColor = System.Drawing.Color.White
		Me._txtNegReo_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._txtNegReo_2.Font = New System.Drawing.Font("Arial Narrow", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtNegReo_2.Location = New System.Drawing.Point(227, 238)
		Me._txtNegReo_2.Name = "_txtNegReo_2"
		Me._txtNegReo_2.Size = New System.Drawing.Size(59, 16)
		Me._txtNegReo_2.TabIndex = 545
		Me._txtNegReo_2.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ToolTip1.SetToolTip(Me._txtNegReo_2, "Area of negative reinforcement at supports")
		'
		'_txtNegReo_3
		'
		Me._txtNegReo_3.BackColor = System.Drawing.Color.White
		Me._txtNegReo_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._txtNegReo_3.Font = New System.Drawing.Font("Arial Narrow", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtNegReo_3.Location = New System.Drawing.Point(286, 238)
		Me._txtNegReo_3.Name = "_txtNegReo_3"
		Me._txtNegReo_3.Size = New System.Drawing.Size(59, 16)
		Me._txtNegReo_3.TabIndex = 546
		Me._txtNegReo_3.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ToolTip1.SetToolTip(Me._txtNegReo_3, "Area of negative reinforcement at supports")
		Me._txtNegReo_3.Visible = False
		'
		'_txtNegReo_4
		'
		Me._txtNegReo_4.BackColor = System.Drawing.Color.White
		Me._txtNegReo_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._txtNegReo_4.Font = New System.Drawing.Font("Arial Narrow", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtNegReo_4.Location = New System.Drawing.Point(345, 238)
		Me._txtNegReo_4.Name = "_txtNegReo_4"
		Me._txtNegReo_4.Size = New System.Drawing.Size(59, 16)
		Me._txtNegReo_4.TabIndex = 547
		Me._txtNegReo_4.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ToolTip1.SetToolTip(Me._txtNegReo_4, "Area of negative reinforcement at supports")
		Me._txtNegReo_4.Visible = False
		'
		'_txtNegReo_5
		'
		Me._txtNegReo_5.BackColor = System.Drawing.Color.White
		Me._txtNegReo_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._txtNegReo_5.Font = New System.Drawing.Font("Arial Narrow", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtNegReo_5.Location = New System.Drawing.Point(404, 238)
		Me._txtNegReo_5.Name = "_txtNegReo_5"
		Me._txtNegReo_5.Size = New System.Drawing.Size(59, 16)
		Me._txtNegReo_5.TabIndex = 548
		Me._txtNegReo_5.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ToolTip1.SetToolTip(Me._txtNegReo_5, "Area of negative reinforcement at supports")
		Me._txtNegReo_5.Visible = False
		'
		'_txtNegReo_6
		'
		Me._txtNegReo_6.BackColor = System.Drawing.Color.White
		Me._txtNegReo_6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._txtNegReo_6.Font = New System.Drawing.Font("Arial Narrow", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtNegReo_6.Location = New System.Drawing.Point(463, 238)
		Me._txtNegReo_6.Name = "_txtNegReo_6"
		Me._txtNegReo_6.Size = New System.Drawing.Size(59, 16)
		Me._txtNegReo_6.TabIndex = 549
		Me._txtNegReo_6.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ToolTip1.SetToolTip(Me._txtNegReo_6, "Area of negative reinforcement at supports")
		Me._txtNegReo_6.Visible = False
		'
		'_txtNegReo_7
		'
		Me._txtNegReo_7.BackColor = System.Drawing.Color.White
		Me._txtNegReo_7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._txtNegReo_7.Font = New System.Drawing.Font("Arial Narrow", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtNegReo_7.Location = New System.Drawing.Point(522, 238)
		InitializeComponentPart2()
		InitializeComponentPart3()
		InitializeComponentPart4()
		InitializeComponentPart5()
		InitializeComponentPart6()
	End Sub
#End Region
End Class
