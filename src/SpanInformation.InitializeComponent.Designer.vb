Partial Class SpanInformation
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SpanInformation))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.FrmCoating = New System.Windows.Forms.GroupBox()
        Me._optCoating_2 = New System.Windows.Forms.RadioButton()
        Me._optCoating_1 = New System.Windows.Forms.RadioButton()
        Me._txtBandBeamDepth_11 = New System.Windows.Forms.TextBox()
        Me._txtBandBeamDepth_10 = New System.Windows.Forms.TextBox()
        Me._txtBandBeamDepth_9 = New System.Windows.Forms.TextBox()
        Me._txtBandBeamDepth_8 = New System.Windows.Forms.TextBox()
        Me._txtBandBeamDepth_7 = New System.Windows.Forms.TextBox()
        Me._txtBandBeamDepth_6 = New System.Windows.Forms.TextBox()
        Me._txtBandBeamDepth_5 = New System.Windows.Forms.TextBox()
        Me._txtBandBeamDepth_4 = New System.Windows.Forms.TextBox()
        Me._txtBandBeamDepth_3 = New System.Windows.Forms.TextBox()
        Me._txtBandBeamDepth_2 = New System.Windows.Forms.TextBox()
        Me._txtBandBeamDepth_1 = New System.Windows.Forms.TextBox()
        Me._txtRHSDeckEnd_10 = New System.Windows.Forms.TextBox()
        Me._txtSupportWidth_11 = New System.Windows.Forms.TextBox()
        Me._txtRHSDeckEnd_9 = New System.Windows.Forms.TextBox()
        Me._txtRHSDeckEnd_8 = New System.Windows.Forms.TextBox()
        Me._txtRHSDeckEnd_7 = New System.Windows.Forms.TextBox()
        Me._txtRHSDeckEnd_6 = New System.Windows.Forms.TextBox()
        Me._txtRHSDeckEnd_5 = New System.Windows.Forms.TextBox()
        Me._txtRHSDeckEnd_4 = New System.Windows.Forms.TextBox()
        Me._txtRHSDeckEnd_3 = New System.Windows.Forms.TextBox()
        Me._txtRHSDeckEnd_2 = New System.Windows.Forms.TextBox()
        Me._txtRHSDeckEnd_1 = New System.Windows.Forms.TextBox()
        Me._txtRHSDeckEnd_0 = New System.Windows.Forms.TextBox()
        Me.cmbRibAttachment = New System.Windows.Forms.ComboBox()
        Me.cmbFRR = New System.Windows.Forms.ComboBox()
        Me.cmbDeckThickness = New System.Windows.Forms.ComboBox()
        Me.FrameTypeCombo = New System.Windows.Forms.ComboBox()
        Me.txtProjectName = New System.Windows.Forms.TextBox()
        Me._txtRHSDeckOverhang_10 = New System.Windows.Forms.TextBox()
        Me._txtRHSDeckOverhang_9 = New System.Windows.Forms.TextBox()
        Me._txtRHSDeckOverhang_8 = New System.Windows.Forms.TextBox()
        Me._txtRHSDeckOverhang_7 = New System.Windows.Forms.TextBox()
        Me._txtRHSDeckOverhang_6 = New System.Windows.Forms.TextBox()
        Me._txtRHSDeckOverhang_5 = New System.Windows.Forms.TextBox()
        Me._txtRHSDeckOverhang_4 = New System.Windows.Forms.TextBox()
        Me._txtRHSDeckOverhang_3 = New System.Windows.Forms.TextBox()
        Me._txtRHSDeckOverhang_2 = New System.Windows.Forms.TextBox()
        Me._txtRHSDeckOverhang_1 = New System.Windows.Forms.TextBox()
        Me._txtLHSDeckOverhang_10 = New System.Windows.Forms.TextBox()
        Me._txtLHSDeckOverhang_9 = New System.Windows.Forms.TextBox()
        Me._txtLHSDeckOverhang_8 = New System.Windows.Forms.TextBox()
        Me._txtLHSDeckOverhang_7 = New System.Windows.Forms.TextBox()
        Me._txtLHSDeckOverhang_6 = New System.Windows.Forms.TextBox()
        Me._txtLHSDeckOverhang_5 = New System.Windows.Forms.TextBox()
        Me._txtLHSDeckOverhang_4 = New System.Windows.Forms.TextBox()
        Me._txtLHSDeckOverhang_3 = New System.Windows.Forms.TextBox()
        Me._txtLHSDeckOverhang_2 = New System.Windows.Forms.TextBox()
        Me._txtLHSDeckOverhang_1 = New System.Windows.Forms.TextBox()
        Me._txtSupportWidth_10 = New System.Windows.Forms.TextBox()
        Me._txtSupportWidth_9 = New System.Windows.Forms.TextBox()
        Me._txtSupportWidth_8 = New System.Windows.Forms.TextBox()
        Me._txtSupportWidth_7 = New System.Windows.Forms.TextBox()
        Me._txtSupportWidth_6 = New System.Windows.Forms.TextBox()
        Me._txtSupportWidth_5 = New System.Windows.Forms.TextBox()
        Me._txtSupportWidth_4 = New System.Windows.Forms.TextBox()
        Me._txtSupportWidth_3 = New System.Windows.Forms.TextBox()
        Me._txtSupportWidth_2 = New System.Windows.Forms.TextBox()
        Me._txtSupportWidth_1 = New System.Windows.Forms.TextBox()
        Me._txtSlabDepth_10 = New System.Windows.Forms.TextBox()
        Me._txtSlabDepth_9 = New System.Windows.Forms.TextBox()
        Me._txtSlabDepth_8 = New System.Windows.Forms.TextBox()
        Me._txtSlabDepth_7 = New System.Windows.Forms.TextBox()
        Me._txtSlabDepth_6 = New System.Windows.Forms.TextBox()
        Me._txtSlabDepth_5 = New System.Windows.Forms.TextBox()
        Me._txtSlabDepth_4 = New System.Windows.Forms.TextBox()
        Me._txtSlabDepth_3 = New System.Windows.Forms.TextBox()
        Me._txtSlabDepth_2 = New System.Windows.Forms.TextBox()
        Me._txtSlabDepth_1 = New System.Windows.Forms.TextBox()
        Me._txtSpanLength_10 = New System.Windows.Forms.TextBox()
        Me._txtSpanLength_9 = New System.Windows.Forms.TextBox()
        Me._txtSpanLength_8 = New System.Windows.Forms.TextBox()
        Me._txtSpanLength_7 = New System.Windows.Forms.TextBox()
        Me._txtSpanLength_6 = New System.Windows.Forms.TextBox()
        Me._txtSpanLength_5 = New System.Windows.Forms.TextBox()
        Me._txtSpanLength_4 = New System.Windows.Forms.TextBox()
        Me._txtSpanLength_3 = New System.Windows.Forms.TextBox()
        Me._txtSpanLength_2 = New System.Windows.Forms.TextBox()
        Me._txtSpanLength_1 = New System.Windows.Forms.TextBox()
        Me.txtNoofSpans = New System.Windows.Forms.TextBox()
        Me.lblBandBeamDepth = New System.Windows.Forms.Label()
        Me.lblDeckTerminate = New System.Windows.Forms.Label()
        Me.lblProjectName = New System.Windows.Forms.Label()
        Me.lblRHSDeckOverhang = New System.Windows.Forms.Label()
        Me.lblOverhang = New System.Windows.Forms.Label()
        Me.lblDeckEnd = New System.Windows.Forms.Label()
        Me.lblSupportWidth = New System.Windows.Forms.Label()
        Me.lblSlabDep = New System.Windows.Forms.Label()
        Me.lblSpan = New System.Windows.Forms.Label()
        Me.lblNoofSpans = New System.Windows.Forms.Label()
        Me.lblFrameType = New System.Windows.Forms.Label()
        Me.Picture1 = New System.Windows.Forms.PictureBox()
        Me.cmdDrawInput = New System.Windows.Forms.Button()
        Me.FmwkInput = New System.Windows.Forms.Button()
        Me.CompositeInput = New System.Windows.Forms.Button()
        Me.lblRibAttach = New System.Windows.Forms.Label()
        Me.lblFRR = New System.Windows.Forms.Label()
        Me.lblCHPThickness = New System.Windows.Forms.Label()
        Me.cmdPrintForm = New System.Windows.Forms.Button()
        Me.cmdCapture = New System.Windows.Forms.Button()
        Me.CommonDialog1Open = New System.Windows.Forms.OpenFileDialog()
        Me.CommonDialog1Save = New System.Windows.Forms.SaveFileDialog()
        Me.CommonDialog1Font = New System.Windows.Forms.FontDialog()
        Me.CommonDialog1Color = New System.Windows.Forms.ColorDialog()
        Me.CommonDialog1Print = New System.Windows.Forms.PrintDialog()
        Me._LblSpanNo_10 = New System.Windows.Forms.Label()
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
        Me._LblSpanNo_9 = New System.Windows.Forms.Label()
        Me._LblSpanNo_8 = New System.Windows.Forms.Label()
        Me._LblSpanNo_7 = New System.Windows.Forms.Label()
        Me._LblSpanNo_6 = New System.Windows.Forms.Label()
        Me._LblSpanNo_5 = New System.Windows.Forms.Label()
        Me._LblSpanNo_4 = New System.Windows.Forms.Label()
        Me._LblSpanNo_3 = New System.Windows.Forms.Label()
        Me._LblSpanNo_2 = New System.Windows.Forms.Label()
        Me._LblSpanNo_1 = New System.Windows.Forms.Label()
        Me.labelSpanNumber = New System.Windows.Forms.Label()
        Me.lblSupNo = New System.Windows.Forms.Label()
        Me._lblIsCantilever_10 = New System.Windows.Forms.Label()
        Me._lblIsCantilever_9 = New System.Windows.Forms.Label()
        Me._lblIsCantilever_8 = New System.Windows.Forms.Label()
        Me._lblIsCantilever_7 = New System.Windows.Forms.Label()
        Me._lblIsCantilever_6 = New System.Windows.Forms.Label()
        Me._lblIsCantilever_5 = New System.Windows.Forms.Label()
        Me._lblIsCantilever_4 = New System.Windows.Forms.Label()
        Me._lblIsCantilever_3 = New System.Windows.Forms.Label()
        Me._lblIsCantilever_2 = New System.Windows.Forms.Label()
        Me._lblIsCantilever_1 = New System.Windows.Forms.Label()
        Me.lblCantilever = New System.Windows.Forms.Label()
        Me.lblMaxSpans = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolFile = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolNew1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolOpen1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolSave1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolSaveAs1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolPrint = New System.Windows.Forms.ToolStripDropDownButton()
        Me.PrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintInputDataAsReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolSep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolHelp = New System.Windows.Forms.ToolStripButton()
        Me.SavingProjectsOpen = New System.Windows.Forms.OpenFileDialog()
        Me.SavingProjectsSave = New System.Windows.Forms.SaveFileDialog()
        Me.SavingProjectsPrint = New System.Windows.Forms.PrintDialog()
        Me.SavingProjectsColor = New System.Windows.Forms.ColorDialog()
        Me.SavingProjectsFont = New System.Windows.Forms.FontDialog()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.statusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.PrintInputForms = New Microsoft.VisualBasic.PowerPacks.Printing.PrintForm(Me.components)
        Me.Button1 = New System.Windows.Forms.Button()
        Me.lblSave = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.PictLogo = New System.Windows.Forms.PictureBox()
        Me.Picture2 = New System.Windows.Forms.PictureBox()
        Me.lblStandard = New System.Windows.Forms.Label()
        Me.FrmCoating.SuspendLayout()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.PictLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'FrmCoating
        '
        Me.FrmCoating.BackColor = System.Drawing.Color.Transparent
        Me.FrmCoating.Controls.Add(Me._optCoating_2)
        Me.FrmCoating.Controls.Add(Me._optCoating_1)
        Me.FrmCoating.ForeColor = System.Drawing.Color.Black
        Me.FrmCoating.Location = New System.Drawing.Point(192, 122)
        Me.FrmCoating.Name = "FrmCoating"
        Me.FrmCoating.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrmCoating.Size = New System.Drawing.Size(117, 41)
        Me.FrmCoating.TabIndex = 154
        Me.FrmCoating.TabStop = False
        Me.FrmCoating.Text = "Antiglare coating?"
        Me.ToolTip1.SetToolTip(Me.FrmCoating, "Choose a thickness of decking.")
        '
        '_optCoating_2
        '
        Me._optCoating_2.BackColor = System.Drawing.Color.Transparent
        Me._optCoating_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._optCoating_2.ForeColor = System.Drawing.Color.Black
        Me._optCoating_2.Location = New System.Drawing.Point(56, 19)
        Me._optCoating_2.Name = "_optCoating_2"
        Me._optCoating_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optCoating_2.Size = New System.Drawing.Size(49, 17)
        Me._optCoating_2.TabIndex = 156
        Me._optCoating_2.TabStop = True
        Me._optCoating_2.Text = "No"
        Me.ToolTip1.SetToolTip(Me._optCoating_2, "Base metal thickness of decking 0.75mm.")
        Me._optCoating_2.UseVisualStyleBackColor = False
        '
        '_optCoating_1
        '
        Me._optCoating_1.BackColor = System.Drawing.Color.Transparent
        Me._optCoating_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optCoating_1.ForeColor = System.Drawing.Color.Black
        Me._optCoating_1.Location = New System.Drawing.Point(8, 19)
        Me._optCoating_1.Name = "_optCoating_1"
        Me._optCoating_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optCoating_1.Size = New System.Drawing.Size(49, 17)
        Me._optCoating_1.TabIndex = 155
        Me._optCoating_1.TabStop = True
        Me._optCoating_1.Text = "Yes"
        Me.ToolTip1.SetToolTip(Me._optCoating_1, "Base metal thickness of decking 0.75mm.")
        Me._optCoating_1.UseVisualStyleBackColor = False
        '
        '_txtBandBeamDepth_11
        '
        Me._txtBandBeamDepth_11.AcceptsReturn = True
        Me._txtBandBeamDepth_11.BackColor = System.Drawing.Color.White
        Me._txtBandBeamDepth_11.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtBandBeamDepth_11.ForeColor = System.Drawing.Color.Black
        Me._txtBandBeamDepth_11.Location = New System.Drawing.Point(675, 293)
        Me._txtBandBeamDepth_11.MaxLength = 0
        Me._txtBandBeamDepth_11.Multiline = True
        Me._txtBandBeamDepth_11.Name = "_txtBandBeamDepth_11"
        Me._txtBandBeamDepth_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtBandBeamDepth_11.Size = New System.Drawing.Size(49, 19)
        Me._txtBandBeamDepth_11.TabIndex = 52
        Me._txtBandBeamDepth_11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtBandBeamDepth_11, "Enter the depth of the band beam, which should be greater than the depths of the s" & _
        "labs on either side.")
        Me._txtBandBeamDepth_11.Visible = False
        '
        '_txtBandBeamDepth_10
        '
        Me._txtBandBeamDepth_10.AcceptsReturn = True
        Me._txtBandBeamDepth_10.BackColor = System.Drawing.Color.White
        Me._txtBandBeamDepth_10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtBandBeamDepth_10.ForeColor = System.Drawing.Color.Black
        Me._txtBandBeamDepth_10.Location = New System.Drawing.Point(628, 293)
        Me._txtBandBeamDepth_10.MaxLength = 0
        Me._txtBandBeamDepth_10.Multiline = True
        Me._txtBandBeamDepth_10.Name = "_txtBandBeamDepth_10"
        Me._txtBandBeamDepth_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtBandBeamDepth_10.Size = New System.Drawing.Size(49, 19)
        Me._txtBandBeamDepth_10.TabIndex = 51
        Me._txtBandBeamDepth_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtBandBeamDepth_10, "Enter the depth of the band beam, which should be greater than the depths of the s" & _
        "labs on either side.")
        Me._txtBandBeamDepth_10.Visible = False
        '
        '_txtBandBeamDepth_9
        '
        Me._txtBandBeamDepth_9.AcceptsReturn = True
        Me._txtBandBeamDepth_9.BackColor = System.Drawing.Color.White
        Me._txtBandBeamDepth_9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtBandBeamDepth_9.ForeColor = System.Drawing.Color.Black
        Me._txtBandBeamDepth_9.Location = New System.Drawing.Point(580, 293)
        Me._txtBandBeamDepth_9.MaxLength = 0
        Me._txtBandBeamDepth_9.Multiline = True
        Me._txtBandBeamDepth_9.Name = "_txtBandBeamDepth_9"
        Me._txtBandBeamDepth_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtBandBeamDepth_9.Size = New System.Drawing.Size(49, 19)
        Me._txtBandBeamDepth_9.TabIndex = 50
        Me._txtBandBeamDepth_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtBandBeamDepth_9, "Enter the depth of the band beam, which should be greater than the depths of the s" & _
        "labs on either side.")
        Me._txtBandBeamDepth_9.Visible = False
        '
        '_txtBandBeamDepth_8
        '
        Me._txtBandBeamDepth_8.AcceptsReturn = True
        Me._txtBandBeamDepth_8.BackColor = System.Drawing.Color.White
        Me._txtBandBeamDepth_8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtBandBeamDepth_8.ForeColor = System.Drawing.Color.Black
        Me._txtBandBeamDepth_8.Location = New System.Drawing.Point(532, 293)
        Me._txtBandBeamDepth_8.MaxLength = 0
        Me._txtBandBeamDepth_8.Multiline = True
        Me._txtBandBeamDepth_8.Name = "_txtBandBeamDepth_8"
        Me._txtBandBeamDepth_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtBandBeamDepth_8.Size = New System.Drawing.Size(49, 19)
        Me._txtBandBeamDepth_8.TabIndex = 49
        Me._txtBandBeamDepth_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtBandBeamDepth_8, "Enter the depth of the band beam, which should be greater than the depths of the s" & _
        "labs on either side.")
        Me._txtBandBeamDepth_8.Visible = False
        '
        '_txtBandBeamDepth_7
        '
        Me._txtBandBeamDepth_7.AcceptsReturn = True
        Me._txtBandBeamDepth_7.BackColor = System.Drawing.Color.White
        Me._txtBandBeamDepth_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtBandBeamDepth_7.ForeColor = System.Drawing.Color.Black
        Me._txtBandBeamDepth_7.Location = New System.Drawing.Point(484, 293)
        Me._txtBandBeamDepth_7.MaxLength = 0
        Me._txtBandBeamDepth_7.Multiline = True
        Me._txtBandBeamDepth_7.Name = "_txtBandBeamDepth_7"
        Me._txtBandBeamDepth_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtBandBeamDepth_7.Size = New System.Drawing.Size(49, 19)
        Me._txtBandBeamDepth_7.TabIndex = 48
        Me._txtBandBeamDepth_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtBandBeamDepth_7, "Enter the depth of the band beam, which should be greater than the depths of the s" & _
        "labs on either side.")
        Me._txtBandBeamDepth_7.Visible = False
        '
        '_txtBandBeamDepth_6
        '
        Me._txtBandBeamDepth_6.AcceptsReturn = True
        Me._txtBandBeamDepth_6.BackColor = System.Drawing.Color.White
        Me._txtBandBeamDepth_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtBandBeamDepth_6.ForeColor = System.Drawing.Color.Black
        Me._txtBandBeamDepth_6.Location = New System.Drawing.Point(436, 293)
        Me._txtBandBeamDepth_6.MaxLength = 0
        Me._txtBandBeamDepth_6.Multiline = True
        Me._txtBandBeamDepth_6.Name = "_txtBandBeamDepth_6"
        Me._txtBandBeamDepth_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtBandBeamDepth_6.Size = New System.Drawing.Size(49, 19)
        Me._txtBandBeamDepth_6.TabIndex = 47
        Me._txtBandBeamDepth_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtBandBeamDepth_6, "Enter the depth of the band beam, which should be greater than the depths of the s" & _
        "labs on either side.")
        Me._txtBandBeamDepth_6.Visible = False
        '
        '_txtBandBeamDepth_5
        '
        Me._txtBandBeamDepth_5.AcceptsReturn = True
        Me._txtBandBeamDepth_5.BackColor = System.Drawing.Color.White
        Me._txtBandBeamDepth_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtBandBeamDepth_5.ForeColor = System.Drawing.Color.Black
        Me._txtBandBeamDepth_5.Location = New System.Drawing.Point(388, 293)
        Me._txtBandBeamDepth_5.MaxLength = 0
        Me._txtBandBeamDepth_5.Multiline = True
        Me._txtBandBeamDepth_5.Name = "_txtBandBeamDepth_5"
        Me._txtBandBeamDepth_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtBandBeamDepth_5.Size = New System.Drawing.Size(49, 19)
        Me._txtBandBeamDepth_5.TabIndex = 46
        Me._txtBandBeamDepth_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtBandBeamDepth_5, "Enter the depth of the band beam, which should be greater than the depths of the s" & _
        "labs on either side.")
        Me._txtBandBeamDepth_5.Visible = False
        '
        '_txtBandBeamDepth_4
        '
        Me._txtBandBeamDepth_4.AcceptsReturn = True
        Me._txtBandBeamDepth_4.BackColor = System.Drawing.Color.White
        Me._txtBandBeamDepth_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtBandBeamDepth_4.ForeColor = System.Drawing.Color.Black
        Me._txtBandBeamDepth_4.Location = New System.Drawing.Point(340, 293)
        Me._txtBandBeamDepth_4.MaxLength = 0
        Me._txtBandBeamDepth_4.Multiline = True
        Me._txtBandBeamDepth_4.Name = "_txtBandBeamDepth_4"
        Me._txtBandBeamDepth_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtBandBeamDepth_4.Size = New System.Drawing.Size(49, 19)
        Me._txtBandBeamDepth_4.TabIndex = 45
        Me._txtBandBeamDepth_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtBandBeamDepth_4, "Enter the depth of the band beam, which should be greater than the depths of the s" & _
        "labs on either side.")
        Me._txtBandBeamDepth_4.Visible = False
        '
        '_txtBandBeamDepth_3
        '
        Me._txtBandBeamDepth_3.AcceptsReturn = True
        Me._txtBandBeamDepth_3.BackColor = System.Drawing.Color.White
        Me._txtBandBeamDepth_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtBandBeamDepth_3.ForeColor = System.Drawing.Color.Black
        Me._txtBandBeamDepth_3.Location = New System.Drawing.Point(292, 293)
        Me._txtBandBeamDepth_3.MaxLength = 0
        Me._txtBandBeamDepth_3.Multiline = True
        Me._txtBandBeamDepth_3.Name = "_txtBandBeamDepth_3"
        Me._txtBandBeamDepth_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtBandBeamDepth_3.Size = New System.Drawing.Size(49, 19)
        Me._txtBandBeamDepth_3.TabIndex = 44
        Me._txtBandBeamDepth_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtBandBeamDepth_3, "Enter the depth of the band beam, which should be greater than the depths of the s" & _
        "labs on either side.")
        Me._txtBandBeamDepth_3.Visible = False
        '
        '_txtBandBeamDepth_2
        '
        Me._txtBandBeamDepth_2.AcceptsReturn = True
        Me._txtBandBeamDepth_2.BackColor = System.Drawing.Color.White
        Me._txtBandBeamDepth_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtBandBeamDepth_2.ForeColor = System.Drawing.Color.Black
        Me._txtBandBeamDepth_2.Location = New System.Drawing.Point(244, 293)
        Me._txtBandBeamDepth_2.MaxLength = 0
        Me._txtBandBeamDepth_2.Multiline = True
        Me._txtBandBeamDepth_2.Name = "_txtBandBeamDepth_2"
        Me._txtBandBeamDepth_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtBandBeamDepth_2.Size = New System.Drawing.Size(49, 19)
        Me._txtBandBeamDepth_2.TabIndex = 43
        Me._txtBandBeamDepth_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtBandBeamDepth_2, "Enter the depth of the band beam, which should be greater than the depths of the s" & _
        "labs on either side.")
        Me._txtBandBeamDepth_2.Visible = False
        '
        '_txtBandBeamDepth_1
        '
        Me._txtBandBeamDepth_1.AcceptsReturn = True
        Me._txtBandBeamDepth_1.BackColor = System.Drawing.Color.White
        Me._txtBandBeamDepth_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtBandBeamDepth_1.ForeColor = System.Drawing.Color.Black
        Me._txtBandBeamDepth_1.Location = New System.Drawing.Point(196, 293)
        Me._txtBandBeamDepth_1.MaxLength = 0
        Me._txtBandBeamDepth_1.Multiline = True
        Me._txtBandBeamDepth_1.Name = "_txtBandBeamDepth_1"
        Me._txtBandBeamDepth_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtBandBeamDepth_1.Size = New System.Drawing.Size(49, 19)
        Me._txtBandBeamDepth_1.TabIndex = 7
        Me._txtBandBeamDepth_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtBandBeamDepth_1, "Enter the depth of the band beam, which should be greater than the depths of the s" & _
        "labs on either side.")
        Me._txtBandBeamDepth_1.Visible = False
        '
        '_txtRHSDeckEnd_10
        '
        Me._txtRHSDeckEnd_10.AcceptsReturn = True
        Me._txtRHSDeckEnd_10.BackColor = System.Drawing.Color.White
        Me._txtRHSDeckEnd_10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtRHSDeckEnd_10.ForeColor = System.Drawing.Color.Black
        Me._txtRHSDeckEnd_10.Location = New System.Drawing.Point(676, 315)
        Me._txtRHSDeckEnd_10.MaxLength = 0
        Me._txtRHSDeckEnd_10.Multiline = True
        Me._txtRHSDeckEnd_10.Name = "_txtRHSDeckEnd_10"
        Me._txtRHSDeckEnd_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtRHSDeckEnd_10.Size = New System.Drawing.Size(49, 19)
        Me._txtRHSDeckEnd_10.TabIndex = 72
        Me._txtRHSDeckEnd_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtRHSDeckEnd_10, "Enter ""y"" or ""n"". Decking must terminate at first and last supports. It may also b" & _
        "e terminated at an intermediate support.")
        Me._txtRHSDeckEnd_10.Visible = False
        '
        '_txtSupportWidth_11
        '
        Me._txtSupportWidth_11.AcceptsReturn = True
        Me._txtSupportWidth_11.BackColor = System.Drawing.Color.White
        Me._txtSupportWidth_11.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtSupportWidth_11.ForeColor = System.Drawing.Color.Black
        Me._txtSupportWidth_11.Location = New System.Drawing.Point(675, 274)
        Me._txtSupportWidth_11.MaxLength = 0
        Me._txtSupportWidth_11.Multiline = True
        Me._txtSupportWidth_11.Name = "_txtSupportWidth_11"
        Me._txtSupportWidth_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtSupportWidth_11.Size = New System.Drawing.Size(49, 19)
        Me._txtSupportWidth_11.TabIndex = 42
        Me._txtSupportWidth_11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtSupportWidth_11, "Enter the support width. If a support is at the end of a cantilever, enter a value" & _
        " of 0.")
        Me._txtSupportWidth_11.Visible = False
        '
        '_txtRHSDeckEnd_9
        '
        Me._txtRHSDeckEnd_9.AcceptsReturn = True
        Me._txtRHSDeckEnd_9.BackColor = System.Drawing.Color.White
        Me._txtRHSDeckEnd_9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtRHSDeckEnd_9.ForeColor = System.Drawing.Color.Black
        Me._txtRHSDeckEnd_9.Location = New System.Drawing.Point(628, 315)
        Me._txtRHSDeckEnd_9.MaxLength = 0
        Me._txtRHSDeckEnd_9.Multiline = True
        Me._txtRHSDeckEnd_9.Name = "_txtRHSDeckEnd_9"
        Me._txtRHSDeckEnd_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtRHSDeckEnd_9.Size = New System.Drawing.Size(49, 19)
        Me._txtRHSDeckEnd_9.TabIndex = 71
        Me._txtRHSDeckEnd_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtRHSDeckEnd_9, "Enter ""y"" or ""n"". Decking must terminate at first and last supports. It may also b" & _
        "e terminated at an intermediate support.")
        Me._txtRHSDeckEnd_9.Visible = False
        '
        '_txtRHSDeckEnd_8
        '
        Me._txtRHSDeckEnd_8.AcceptsReturn = True
        Me._txtRHSDeckEnd_8.BackColor = System.Drawing.Color.White
        Me._txtRHSDeckEnd_8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtRHSDeckEnd_8.ForeColor = System.Drawing.Color.Black
        Me._txtRHSDeckEnd_8.Location = New System.Drawing.Point(580, 315)
        Me._txtRHSDeckEnd_8.MaxLength = 0
        Me._txtRHSDeckEnd_8.Multiline = True
        Me._txtRHSDeckEnd_8.Name = "_txtRHSDeckEnd_8"
        Me._txtRHSDeckEnd_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtRHSDeckEnd_8.Size = New System.Drawing.Size(49, 19)
        Me._txtRHSDeckEnd_8.TabIndex = 70
        Me._txtRHSDeckEnd_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtRHSDeckEnd_8, "Enter ""y"" or ""n"". Decking must terminate at first and last supports. It may also b" & _
        "e terminated at an intermediate support.")
        Me._txtRHSDeckEnd_8.Visible = False
        '
        '_txtRHSDeckEnd_7
        '
        Me._txtRHSDeckEnd_7.AcceptsReturn = True
        Me._txtRHSDeckEnd_7.BackColor = System.Drawing.Color.White
        Me._txtRHSDeckEnd_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtRHSDeckEnd_7.ForeColor = System.Drawing.Color.Black
        Me._txtRHSDeckEnd_7.Location = New System.Drawing.Point(532, 315)
        Me._txtRHSDeckEnd_7.MaxLength = 0
        Me._txtRHSDeckEnd_7.Multiline = True
        Me._txtRHSDeckEnd_7.Name = "_txtRHSDeckEnd_7"
        Me._txtRHSDeckEnd_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtRHSDeckEnd_7.Size = New System.Drawing.Size(49, 19)
        Me._txtRHSDeckEnd_7.TabIndex = 69
        Me._txtRHSDeckEnd_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtRHSDeckEnd_7, "Enter ""y"" or ""n"". Decking must terminate at first and last supports. It may also b" & _
        "e terminated at an intermediate support.")
        Me._txtRHSDeckEnd_7.Visible = False
        '
        '_txtRHSDeckEnd_6
        '
        Me._txtRHSDeckEnd_6.AcceptsReturn = True
        Me._txtRHSDeckEnd_6.BackColor = System.Drawing.Color.White
        Me._txtRHSDeckEnd_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtRHSDeckEnd_6.ForeColor = System.Drawing.Color.Black
        Me._txtRHSDeckEnd_6.Location = New System.Drawing.Point(484, 315)
        Me._txtRHSDeckEnd_6.MaxLength = 0
        Me._txtRHSDeckEnd_6.Multiline = True
        Me._txtRHSDeckEnd_6.Name = "_txtRHSDeckEnd_6"
        Me._txtRHSDeckEnd_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtRHSDeckEnd_6.Size = New System.Drawing.Size(49, 19)
        Me._txtRHSDeckEnd_6.TabIndex = 68
        Me._txtRHSDeckEnd_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtRHSDeckEnd_6, "Enter ""y"" or ""n"". Decking must terminate at first and last supports. It may also b" & _
        "e terminated at an intermediate support.")
        Me._txtRHSDeckEnd_6.Visible = False
        '
        '_txtRHSDeckEnd_5
        '
        Me._txtRHSDeckEnd_5.AcceptsReturn = True
        Me._txtRHSDeckEnd_5.BackColor = System.Drawing.Color.White
        Me._txtRHSDeckEnd_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtRHSDeckEnd_5.ForeColor = System.Drawing.Color.Black
        Me._txtRHSDeckEnd_5.Location = New System.Drawing.Point(436, 315)
        Me._txtRHSDeckEnd_5.MaxLength = 0
        Me._txtRHSDeckEnd_5.Multiline = True
        Me._txtRHSDeckEnd_5.Name = "_txtRHSDeckEnd_5"
        Me._txtRHSDeckEnd_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtRHSDeckEnd_5.Size = New System.Drawing.Size(49, 19)
        Me._txtRHSDeckEnd_5.TabIndex = 67
        Me._txtRHSDeckEnd_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtRHSDeckEnd_5, "Enter ""y"" or ""n"". Decking must terminate at first and last supports. It may also b" & _
        "e terminated at an intermediate support.")
        Me._txtRHSDeckEnd_5.Visible = False
        '
        '_txtRHSDeckEnd_4
        '
        Me._txtRHSDeckEnd_4.AcceptsReturn = True
        Me._txtRHSDeckEnd_4.BackColor = System.Drawing.Color.White
        Me._txtRHSDeckEnd_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtRHSDeckEnd_4.ForeColor = System.Drawing.Color.Black
        Me._txtRHSDeckEnd_4.Location = New System.Drawing.Point(388, 315)
        Me._txtRHSDeckEnd_4.MaxLength = 0
        Me._txtRHSDeckEnd_4.Multiline = True
        Me._txtRHSDeckEnd_4.Name = "_txtRHSDeckEnd_4"
        Me._txtRHSDeckEnd_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtRHSDeckEnd_4.Size = New System.Drawing.Size(49, 19)
        Me._txtRHSDeckEnd_4.TabIndex = 66
        Me._txtRHSDeckEnd_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtRHSDeckEnd_4, "Enter ""y"" or ""n"". Decking must terminate at first and last supports. It may also b" & _
        "e terminated at an intermediate support.")
        Me._txtRHSDeckEnd_4.Visible = False
        '
        '_txtRHSDeckEnd_3
        '
        Me._txtRHSDeckEnd_3.AcceptsReturn = True
        Me._txtRHSDeckEnd_3.BackColor = System.Drawing.Color.White
        Me._txtRHSDeckEnd_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtRHSDeckEnd_3.ForeColor = System.Drawing.Color.Black
        Me._txtRHSDeckEnd_3.Location = New System.Drawing.Point(340, 315)
        Me._txtRHSDeckEnd_3.MaxLength = 0
        Me._txtRHSDeckEnd_3.Multiline = True
        Me._txtRHSDeckEnd_3.Name = "_txtRHSDeckEnd_3"
        Me._txtRHSDeckEnd_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtRHSDeckEnd_3.Size = New System.Drawing.Size(49, 19)
        Me._txtRHSDeckEnd_3.TabIndex = 65
        Me._txtRHSDeckEnd_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtRHSDeckEnd_3, "Enter ""y"" or ""n"". Decking must terminate at first and last supports. It may also b" & _
        "e terminated at an intermediate support.")
        Me._txtRHSDeckEnd_3.Visible = False
        '
        '_txtRHSDeckEnd_2
        '
        Me._txtRHSDeckEnd_2.AcceptsReturn = True
        Me._txtRHSDeckEnd_2.BackColor = System.Drawing.Color.White
        Me._txtRHSDeckEnd_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtRHSDeckEnd_2.ForeColor = System.Drawing.Color.Black
        Me._txtRHSDeckEnd_2.Location = New System.Drawing.Point(292, 315)
        Me._txtRHSDeckEnd_2.MaxLength = 0
        Me._txtRHSDeckEnd_2.Multiline = True
        Me._txtRHSDeckEnd_2.Name = "_txtRHSDeckEnd_2"
        Me._txtRHSDeckEnd_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtRHSDeckEnd_2.Size = New System.Drawing.Size(49, 19)
        Me._txtRHSDeckEnd_2.TabIndex = 64
        Me._txtRHSDeckEnd_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtRHSDeckEnd_2, "Enter ""y"" or ""n"". Decking must terminate at first and last supports. It may also b" & _
        "e terminated at an intermediate support.")
        Me._txtRHSDeckEnd_2.Visible = False
        '
        '_txtRHSDeckEnd_1
        '
        Me._txtRHSDeckEnd_1.AcceptsReturn = True
        Me._txtRHSDeckEnd_1.BackColor = System.Drawing.Color.White
        Me._txtRHSDeckEnd_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtRHSDeckEnd_1.ForeColor = System.Drawing.Color.Black
        Me._txtRHSDeckEnd_1.Location = New System.Drawing.Point(244, 315)
        Me._txtRHSDeckEnd_1.MaxLength = 0
        Me._txtRHSDeckEnd_1.Multiline = True
        Me._txtRHSDeckEnd_1.Name = "_txtRHSDeckEnd_1"
        Me._txtRHSDeckEnd_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtRHSDeckEnd_1.Size = New System.Drawing.Size(49, 19)
        Me._txtRHSDeckEnd_1.TabIndex = 63
        Me._txtRHSDeckEnd_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtRHSDeckEnd_1, "Enter ""y"" or ""n"". Decking must terminate at first and last supports. It may also b" & _
        "e terminated at an intermediate support.")
        '
        '_txtRHSDeckEnd_0
        '
        Me._txtRHSDeckEnd_0.AcceptsReturn = True
        Me._txtRHSDeckEnd_0.BackColor = System.Drawing.Color.White
        Me._txtRHSDeckEnd_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtRHSDeckEnd_0.ForeColor = System.Drawing.Color.Black
        Me._txtRHSDeckEnd_0.Location = New System.Drawing.Point(196, 315)
        Me._txtRHSDeckEnd_0.MaxLength = 0
        Me._txtRHSDeckEnd_0.Multiline = True
        Me._txtRHSDeckEnd_0.Name = "_txtRHSDeckEnd_0"
        Me._txtRHSDeckEnd_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtRHSDeckEnd_0.Size = New System.Drawing.Size(49, 19)
        Me._txtRHSDeckEnd_0.TabIndex = 8
        Me._txtRHSDeckEnd_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtRHSDeckEnd_0, "Enter ""y"" or ""n"". Decking must terminate at first and last supports. It may also b" & _
        "e terminated at an intermediate support.")
        '
        'cmbRibAttachment
        '
        Me.cmbRibAttachment.AutoCompleteCustomSource.AddRange(New String() {"Steel", "Concrete", "Other"})
        Me.cmbRibAttachment.BackColor = System.Drawing.Color.White
        Me.cmbRibAttachment.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRibAttachment.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbRibAttachment.FormattingEnabled = True
        Me.cmbRibAttachment.ItemHeight = 14
        Me.cmbRibAttachment.Items.AddRange(New Object() {"Yes, in end spans only with slight projection into internal span", "Yes, in all spans", "No"})
        Me.cmbRibAttachment.Location = New System.Drawing.Point(436, 90)
        Me.cmbRibAttachment.MaxDropDownItems = 6
        Me.cmbRibAttachment.Name = "cmbRibAttachment"
        Me.cmbRibAttachment.Size = New System.Drawing.Size(329, 22)
        Me.cmbRibAttachment.TabIndex = 172
        Me.ToolTip1.SetToolTip(Me.cmbRibAttachment, "Choose this option depending on whether JalroLia Plus is used along entire span" & _
        ". Short piece for continuity can be input with formwork information.  ")
        '
        'cmbFRR
        '
        Me.cmbFRR.AutoCompleteCustomSource.AddRange(New String() {"Steel", "Concrete", "Other"})
        Me.cmbFRR.BackColor = System.Drawing.Color.White
        Me.cmbFRR.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFRR.FormattingEnabled = True
        Me.cmbFRR.ItemHeight = 14
        Me.cmbFRR.Items.AddRange(New Object() {"0", "60", "90", "120", "180", "240"})
        Me.cmbFRR.Location = New System.Drawing.Point(436, 61)
        Me.cmbFRR.MaxDropDownItems = 6
        Me.cmbFRR.Name = "cmbFRR"
        Me.cmbFRR.Size = New System.Drawing.Size(49, 22)
        Me.cmbFRR.TabIndex = 171
        Me.ToolTip1.SetToolTip(Me.cmbFRR, "Select the fire resistance period required in minutes")
        '
        'cmbDeckThickness
        '
        Me.cmbDeckThickness.AutoCompleteCustomSource.AddRange(New String() {"Steel", "Concrete", "Other"})
        Me.cmbDeckThickness.BackColor = System.Drawing.Color.White
        Me.cmbDeckThickness.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDeckThickness.FormattingEnabled = True
        Me.cmbDeckThickness.ItemHeight = 14
        Me.cmbDeckThickness.Items.AddRange(New Object() {"0.75", "0.90", "1.00"})
        Me.cmbDeckThickness.Location = New System.Drawing.Point(120, 90)
        Me.cmbDeckThickness.Name = "cmbDeckThickness"
        Me.cmbDeckThickness.Size = New System.Drawing.Size(53, 22)
        Me.cmbDeckThickness.TabIndex = 169
        Me.ToolTip1.SetToolTip(Me.cmbDeckThickness, "Choose thickness of decking")
        '
        'FrameTypeCombo
        '
        Me.FrameTypeCombo.AutoCompleteCustomSource.AddRange(New String() {"Steel", "Concrete", "Other"})
        Me.FrameTypeCombo.BackColor = System.Drawing.Color.White
        Me.FrameTypeCombo.Dock = System.Windows.Forms.DockStyle.Top
        Me.FrameTypeCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FrameTypeCombo.DropDownWidth = 65
        Me.FrameTypeCombo.FormattingEnabled = True
        Me.FrameTypeCombo.ItemHeight = 14
        Me.FrameTypeCombo.Items.AddRange(New Object() {"Steel", "Concrete", "Other"})
        Me.FrameTypeCombo.Location = New System.Drawing.Point(0, 0)
        Me.FrameTypeCombo.Margin = New System.Windows.Forms.Padding(0)
        Me.FrameTypeCombo.MinimumSize = New System.Drawing.Size(65, 0)
        Me.FrameTypeCombo.Name = "FrameTypeCombo"
        Me.FrameTypeCombo.Size = New System.Drawing.Size(77, 22)
        Me.FrameTypeCombo.TabIndex = 162
        Me.ToolTip1.SetToolTip(Me.FrameTypeCombo, "Choose building frame type, steel concrete or other for masonry, blocks or simila" & _
        "r")
        '
        'txtProjectName
        '
        Me.txtProjectName.AcceptsReturn = True
        Me.txtProjectName.BackColor = System.Drawing.Color.White
        Me.txtProjectName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtProjectName.ForeColor = System.Drawing.Color.Black
        Me.txtProjectName.Location = New System.Drawing.Point(120, 33)
        Me.txtProjectName.MaxLength = 0
        Me.txtProjectName.Multiline = True
        Me.txtProjectName.Name = "txtProjectName"
        Me.txtProjectName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtProjectName.Size = New System.Drawing.Size(225, 20)
        Me.txtProjectName.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.txtProjectName, "Type in a name for your project")
        '
        '_txtRHSDeckOverhang_10
        '
        Me._txtRHSDeckOverhang_10.AcceptsReturn = True
        Me._txtRHSDeckOverhang_10.BackColor = System.Drawing.Color.White
        Me._txtRHSDeckOverhang_10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtRHSDeckOverhang_10.ForeColor = System.Drawing.Color.Black
        Me._txtRHSDeckOverhang_10.Location = New System.Drawing.Point(676, 384)
        Me._txtRHSDeckOverhang_10.MaxLength = 0
        Me._txtRHSDeckOverhang_10.Multiline = True
        Me._txtRHSDeckOverhang_10.Name = "_txtRHSDeckOverhang_10"
        Me._txtRHSDeckOverhang_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtRHSDeckOverhang_10.Size = New System.Drawing.Size(49, 19)
        Me._txtRHSDeckOverhang_10.TabIndex = 91
        Me._txtRHSDeckOverhang_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtRHSDeckOverhang_10, "Enter a distance in millimetres as shown in the diagram when this box is selected" & _
        ". At intermediate supports, the value will be taken as " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "negative.")
        Me._txtRHSDeckOverhang_10.Visible = False
        '
        '_txtRHSDeckOverhang_9
        '
        Me._txtRHSDeckOverhang_9.AcceptsReturn = True
        Me._txtRHSDeckOverhang_9.BackColor = System.Drawing.Color.White
        Me._txtRHSDeckOverhang_9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtRHSDeckOverhang_9.ForeColor = System.Drawing.Color.Black
        Me._txtRHSDeckOverhang_9.Location = New System.Drawing.Point(628, 384)
        Me._txtRHSDeckOverhang_9.MaxLength = 0
        Me._txtRHSDeckOverhang_9.Multiline = True
        Me._txtRHSDeckOverhang_9.Name = "_txtRHSDeckOverhang_9"
        Me._txtRHSDeckOverhang_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtRHSDeckOverhang_9.Size = New System.Drawing.Size(49, 19)
        Me._txtRHSDeckOverhang_9.TabIndex = 89
        Me._txtRHSDeckOverhang_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtRHSDeckOverhang_9, "Enter a distance in millimetres as shown in the diagram when this box is selected" & _
        ". At intermediate supports, the value will be taken as " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "negative.")
        Me._txtRHSDeckOverhang_9.Visible = False
        '
        '_txtRHSDeckOverhang_8
        '
        Me._txtRHSDeckOverhang_8.AcceptsReturn = True
        Me._txtRHSDeckOverhang_8.BackColor = System.Drawing.Color.White
        Me._txtRHSDeckOverhang_8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtRHSDeckOverhang_8.ForeColor = System.Drawing.Color.Black
        Me._txtRHSDeckOverhang_8.Location = New System.Drawing.Point(580, 384)
        Me._txtRHSDeckOverhang_8.MaxLength = 0
        Me._txtRHSDeckOverhang_8.Multiline = True
        Me._txtRHSDeckOverhang_8.Name = "_txtRHSDeckOverhang_8"
        Me._txtRHSDeckOverhang_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtRHSDeckOverhang_8.Size = New System.Drawing.Size(49, 19)
        Me._txtRHSDeckOverhang_8.TabIndex = 87
        Me._txtRHSDeckOverhang_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtRHSDeckOverhang_8, "Enter a distance in millimetres as shown in the diagram when this box is selected" & _
        ". At intermediate supports, the value will be taken as " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "negative.")
        Me._txtRHSDeckOverhang_8.Visible = False
        '
        '_txtRHSDeckOverhang_7
        '
        Me._txtRHSDeckOverhang_7.AcceptsReturn = True
        Me._txtRHSDeckOverhang_7.BackColor = System.Drawing.Color.White
        Me._txtRHSDeckOverhang_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtRHSDeckOverhang_7.ForeColor = System.Drawing.Color.Black
        Me._txtRHSDeckOverhang_7.Location = New System.Drawing.Point(532, 384)
        Me._txtRHSDeckOverhang_7.MaxLength = 0
        Me._txtRHSDeckOverhang_7.Multiline = True
        Me._txtRHSDeckOverhang_7.Name = "_txtRHSDeckOverhang_7"
        Me._txtRHSDeckOverhang_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtRHSDeckOverhang_7.Size = New System.Drawing.Size(49, 19)
        Me._txtRHSDeckOverhang_7.TabIndex = 85
        Me._txtRHSDeckOverhang_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtRHSDeckOverhang_7, "Enter a distance in millimetres as shown in the diagram when this box is selected" & _
        ". At intermediate supports, the value will be taken as " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "negative.")
        Me._txtRHSDeckOverhang_7.Visible = False
        '
        '_txtRHSDeckOverhang_6
        '
        Me._txtRHSDeckOverhang_6.AcceptsReturn = True
        Me._txtRHSDeckOverhang_6.BackColor = System.Drawing.Color.White
        Me._txtRHSDeckOverhang_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtRHSDeckOverhang_6.ForeColor = System.Drawing.Color.Black
        Me._txtRHSDeckOverhang_6.Location = New System.Drawing.Point(484, 384)
        Me._txtRHSDeckOverhang_6.MaxLength = 0
        Me._txtRHSDeckOverhang_6.Multiline = True
        Me._txtRHSDeckOverhang_6.Name = "_txtRHSDeckOverhang_6"
        Me._txtRHSDeckOverhang_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtRHSDeckOverhang_6.Size = New System.Drawing.Size(49, 19)
        Me._txtRHSDeckOverhang_6.TabIndex = 83
        Me._txtRHSDeckOverhang_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtRHSDeckOverhang_6, "Enter a distance in millimetres as shown in the diagram when this box is selected" & _
        ". At intermediate supports, the value will be taken as " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "negative.")
        Me._txtRHSDeckOverhang_6.Visible = False
        '
        '_txtRHSDeckOverhang_5
        '
        Me._txtRHSDeckOverhang_5.AcceptsReturn = True
        Me._txtRHSDeckOverhang_5.BackColor = System.Drawing.Color.White
        Me._txtRHSDeckOverhang_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtRHSDeckOverhang_5.ForeColor = System.Drawing.Color.Black
        Me._txtRHSDeckOverhang_5.Location = New System.Drawing.Point(436, 384)
        Me._txtRHSDeckOverhang_5.MaxLength = 0
        Me._txtRHSDeckOverhang_5.Multiline = True
        Me._txtRHSDeckOverhang_5.Name = "_txtRHSDeckOverhang_5"
        Me._txtRHSDeckOverhang_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtRHSDeckOverhang_5.Size = New System.Drawing.Size(49, 19)
        Me._txtRHSDeckOverhang_5.TabIndex = 81
        Me._txtRHSDeckOverhang_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtRHSDeckOverhang_5, "Enter a distance in millimetres as shown in the diagram when this box is selected" & _
        ". At intermediate supports, the value will be taken as " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "negative.")
        Me._txtRHSDeckOverhang_5.Visible = False
        '
        '_txtRHSDeckOverhang_4
        '
        Me._txtRHSDeckOverhang_4.AcceptsReturn = True
        Me._txtRHSDeckOverhang_4.BackColor = System.Drawing.Color.White
        Me._txtRHSDeckOverhang_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtRHSDeckOverhang_4.ForeColor = System.Drawing.Color.Black
        Me._txtRHSDeckOverhang_4.Location = New System.Drawing.Point(388, 384)
        Me._txtRHSDeckOverhang_4.MaxLength = 0
        Me._txtRHSDeckOverhang_4.Multiline = True
        Me._txtRHSDeckOverhang_4.Name = "_txtRHSDeckOverhang_4"
        Me._txtRHSDeckOverhang_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtRHSDeckOverhang_4.Size = New System.Drawing.Size(49, 19)
        Me._txtRHSDeckOverhang_4.TabIndex = 79
        Me._txtRHSDeckOverhang_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtRHSDeckOverhang_4, "Enter a distance in millimetres as shown in the diagram when this box is selected" & _
        ". At intermediate supports, the value will be taken as " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "negative.")
        Me._txtRHSDeckOverhang_4.Visible = False
        '
        '_txtRHSDeckOverhang_3
        '
        Me._txtRHSDeckOverhang_3.AcceptsReturn = True
        Me._txtRHSDeckOverhang_3.BackColor = System.Drawing.Color.White
        Me._txtRHSDeckOverhang_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtRHSDeckOverhang_3.ForeColor = System.Drawing.Color.Black
        Me._txtRHSDeckOverhang_3.Location = New System.Drawing.Point(340, 384)
        Me._txtRHSDeckOverhang_3.MaxLength = 0
        Me._txtRHSDeckOverhang_3.Multiline = True
        Me._txtRHSDeckOverhang_3.Name = "_txtRHSDeckOverhang_3"
        Me._txtRHSDeckOverhang_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtRHSDeckOverhang_3.Size = New System.Drawing.Size(49, 19)
        Me._txtRHSDeckOverhang_3.TabIndex = 77
        Me._txtRHSDeckOverhang_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtRHSDeckOverhang_3, "Enter a distance in millimetres as shown in the diagram when this box is selected" & _
        ". At intermediate supports, the value will be taken as " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "negative.")
        Me._txtRHSDeckOverhang_3.Visible = False
        '
        '_txtRHSDeckOverhang_2
        '
        Me._txtRHSDeckOverhang_2.AcceptsReturn = True
        Me._txtRHSDeckOverhang_2.BackColor = System.Drawing.Color.White
        Me._txtRHSDeckOverhang_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtRHSDeckOverhang_2.ForeColor = System.Drawing.Color.Black
        Me._txtRHSDeckOverhang_2.Location = New System.Drawing.Point(292, 384)
        Me._txtRHSDeckOverhang_2.MaxLength = 0
        Me._txtRHSDeckOverhang_2.Multiline = True
        Me._txtRHSDeckOverhang_2.Name = "_txtRHSDeckOverhang_2"
        Me._txtRHSDeckOverhang_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtRHSDeckOverhang_2.Size = New System.Drawing.Size(49, 19)
        Me._txtRHSDeckOverhang_2.TabIndex = 75
        Me._txtRHSDeckOverhang_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtRHSDeckOverhang_2, "Enter a distance in millimetres as shown in the diagram when this box is selected" & _
        ". At intermediate supports, the value will be taken as " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "negative.")
        Me._txtRHSDeckOverhang_2.Visible = False
        '
        '_txtRHSDeckOverhang_1
        '
        Me._txtRHSDeckOverhang_1.AcceptsReturn = True
        Me._txtRHSDeckOverhang_1.BackColor = System.Drawing.Color.White
        Me._txtRHSDeckOverhang_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtRHSDeckOverhang_1.ForeColor = System.Drawing.Color.Black
        Me._txtRHSDeckOverhang_1.Location = New System.Drawing.Point(244, 384)
        Me._txtRHSDeckOverhang_1.MaxLength = 0
        Me._txtRHSDeckOverhang_1.Multiline = True
        Me._txtRHSDeckOverhang_1.Name = "_txtRHSDeckOverhang_1"
        Me._txtRHSDeckOverhang_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtRHSDeckOverhang_1.Size = New System.Drawing.Size(49, 19)
        Me._txtRHSDeckOverhang_1.TabIndex = 10
        Me._txtRHSDeckOverhang_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtRHSDeckOverhang_1, "Enter a distance in millimetres as shown in the diagram when this box is selected" & _
        ". At intermediate supports, the value will be taken as " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "negative.")
        '
        '_txtLHSDeckOverhang_10
        '
        Me._txtLHSDeckOverhang_10.AcceptsReturn = True
        Me._txtLHSDeckOverhang_10.BackColor = System.Drawing.Color.White
        Me._txtLHSDeckOverhang_10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtLHSDeckOverhang_10.ForeColor = System.Drawing.Color.Black
        Me._txtLHSDeckOverhang_10.Location = New System.Drawing.Point(628, 365)
        Me._txtLHSDeckOverhang_10.MaxLength = 0
        Me._txtLHSDeckOverhang_10.Multiline = True
        Me._txtLHSDeckOverhang_10.Name = "_txtLHSDeckOverhang_10"
        Me._txtLHSDeckOverhang_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtLHSDeckOverhang_10.Size = New System.Drawing.Size(49, 19)
        Me._txtLHSDeckOverhang_10.TabIndex = 88
        Me._txtLHSDeckOverhang_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtLHSDeckOverhang_10, "Enter a distance in millimetres as shown in the diagram when this box is selected" & _
        ". At intermediate supports, the value will be taken as " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "negative.")
        Me._txtLHSDeckOverhang_10.Visible = False
        '
        '_txtLHSDeckOverhang_9
        '
        Me._txtLHSDeckOverhang_9.AcceptsReturn = True
        Me._txtLHSDeckOverhang_9.BackColor = System.Drawing.Color.White
        Me._txtLHSDeckOverhang_9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtLHSDeckOverhang_9.ForeColor = System.Drawing.Color.Black
        Me._txtLHSDeckOverhang_9.Location = New System.Drawing.Point(580, 365)
        Me._txtLHSDeckOverhang_9.MaxLength = 0
        Me._txtLHSDeckOverhang_9.Multiline = True
        Me._txtLHSDeckOverhang_9.Name = "_txtLHSDeckOverhang_9"
        Me._txtLHSDeckOverhang_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtLHSDeckOverhang_9.Size = New System.Drawing.Size(49, 19)
        Me._txtLHSDeckOverhang_9.TabIndex = 86
        Me._txtLHSDeckOverhang_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtLHSDeckOverhang_9, "Enter a distance in millimetres as shown in the diagram when this box is selected" & _
        ". At intermediate supports, the value will be taken as " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "negative.")
        Me._txtLHSDeckOverhang_9.Visible = False
        '
        '_txtLHSDeckOverhang_8
        '
        Me._txtLHSDeckOverhang_8.AcceptsReturn = True
        Me._txtLHSDeckOverhang_8.BackColor = System.Drawing.Color.White
        Me._txtLHSDeckOverhang_8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtLHSDeckOverhang_8.ForeColor = System.Drawing.Color.Black
        Me._txtLHSDeckOverhang_8.Location = New System.Drawing.Point(532, 365)
        Me._txtLHSDeckOverhang_8.MaxLength = 0
        Me._txtLHSDeckOverhang_8.Multiline = True
        Me._txtLHSDeckOverhang_8.Name = "_txtLHSDeckOverhang_8"
        Me._txtLHSDeckOverhang_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtLHSDeckOverhang_8.Size = New System.Drawing.Size(49, 19)
        Me._txtLHSDeckOverhang_8.TabIndex = 84
        Me._txtLHSDeckOverhang_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtLHSDeckOverhang_8, "Enter a distance in millimetres as shown in the diagram when this box is selected" & _
        ". At intermediate supports, the value will be taken as " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "negative.")
        Me._txtLHSDeckOverhang_8.Visible = False
        '
        '_txtLHSDeckOverhang_7
        '
        Me._txtLHSDeckOverhang_7.AcceptsReturn = True
        Me._txtLHSDeckOverhang_7.BackColor = System.Drawing.Color.White
        Me._txtLHSDeckOverhang_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtLHSDeckOverhang_7.ForeColor = System.Drawing.Color.Black
        Me._txtLHSDeckOverhang_7.Location = New System.Drawing.Point(484, 365)
        Me._txtLHSDeckOverhang_7.MaxLength = 0
        Me._txtLHSDeckOverhang_7.Multiline = True
        Me._txtLHSDeckOverhang_7.Name = "_txtLHSDeckOverhang_7"
        Me._txtLHSDeckOverhang_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtLHSDeckOverhang_7.Size = New System.Drawing.Size(49, 19)
        Me._txtLHSDeckOverhang_7.TabIndex = 82
        Me._txtLHSDeckOverhang_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtLHSDeckOverhang_7, "Enter a distance in millimetres as shown in the diagram when this box is selected" & _
        ". At intermediate supports, the value will be taken as " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "negative.")
        Me._txtLHSDeckOverhang_7.Visible = False
        '
        '_txtLHSDeckOverhang_6
        '
        Me._txtLHSDeckOverhang_6.AcceptsReturn = True
        Me._txtLHSDeckOverhang_6.BackColor = System.Drawing.Color.White
        Me._txtLHSDeckOverhang_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtLHSDeckOverhang_6.ForeColor = System.Drawing.Color.Black
        Me._txtLHSDeckOverhang_6.Location = New System.Drawing.Point(436, 365)
        Me._txtLHSDeckOverhang_6.MaxLength = 0
        Me._txtLHSDeckOverhang_6.Multiline = True
        Me._txtLHSDeckOverhang_6.Name = "_txtLHSDeckOverhang_6"
        Me._txtLHSDeckOverhang_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtLHSDeckOverhang_6.Size = New System.Drawing.Size(49, 19)
        Me._txtLHSDeckOverhang_6.TabIndex = 80
        Me._txtLHSDeckOverhang_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtLHSDeckOverhang_6, "Enter a distance in millimetres as shown in the diagram when this box is selected" & _
        ". At intermediate supports, the value will be taken as " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "negative.")
        Me._txtLHSDeckOverhang_6.Visible = False
        '
        '_txtLHSDeckOverhang_5
        '
        Me._txtLHSDeckOverhang_5.AcceptsReturn = True
        Me._txtLHSDeckOverhang_5.BackColor = System.Drawing.Color.White
        Me._txtLHSDeckOverhang_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtLHSDeckOverhang_5.ForeColor = System.Drawing.Color.Black
        Me._txtLHSDeckOverhang_5.Location = New System.Drawing.Point(388, 365)
        Me._txtLHSDeckOverhang_5.MaxLength = 0
        Me._txtLHSDeckOverhang_5.Multiline = True
        Me._txtLHSDeckOverhang_5.Name = "_txtLHSDeckOverhang_5"
        Me._txtLHSDeckOverhang_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtLHSDeckOverhang_5.Size = New System.Drawing.Size(49, 19)
        Me._txtLHSDeckOverhang_5.TabIndex = 78
        Me._txtLHSDeckOverhang_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtLHSDeckOverhang_5, "Enter a distance in millimetres as shown in the diagram when this box is selected" & _
        ". At intermediate supports, the value will be taken as " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "negative.")
        Me._txtLHSDeckOverhang_5.Visible = False
        '
        '_txtLHSDeckOverhang_4
        '
        Me._txtLHSDeckOverhang_4.AcceptsReturn = True
        Me._txtLHSDeckOverhang_4.BackColor = System.Drawing.Color.White
        Me._txtLHSDeckOverhang_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtLHSDeckOverhang_4.ForeColor = System.Drawing.Color.Black
        Me._txtLHSDeckOverhang_4.Location = New System.Drawing.Point(340, 365)
        Me._txtLHSDeckOverhang_4.MaxLength = 0
        Me._txtLHSDeckOverhang_4.Multiline = True
        Me._txtLHSDeckOverhang_4.Name = "_txtLHSDeckOverhang_4"
        Me._txtLHSDeckOverhang_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtLHSDeckOverhang_4.Size = New System.Drawing.Size(49, 19)
        Me._txtLHSDeckOverhang_4.TabIndex = 76
        Me._txtLHSDeckOverhang_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtLHSDeckOverhang_4, "Enter a distance in millimetres as shown in the diagram when this box is selected" & _
        ". At intermediate supports, the value will be taken as " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "negative.")
        Me._txtLHSDeckOverhang_4.Visible = False
        '
        '_txtLHSDeckOverhang_3
        '
        Me._txtLHSDeckOverhang_3.AcceptsReturn = True
        Me._txtLHSDeckOverhang_3.BackColor = System.Drawing.Color.White
        Me._txtLHSDeckOverhang_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtLHSDeckOverhang_3.ForeColor = System.Drawing.Color.Black
        Me._txtLHSDeckOverhang_3.Location = New System.Drawing.Point(292, 365)
        Me._txtLHSDeckOverhang_3.MaxLength = 0
        Me._txtLHSDeckOverhang_3.Multiline = True
        Me._txtLHSDeckOverhang_3.Name = "_txtLHSDeckOverhang_3"
        Me._txtLHSDeckOverhang_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtLHSDeckOverhang_3.Size = New System.Drawing.Size(49, 19)
        Me._txtLHSDeckOverhang_3.TabIndex = 74
        Me._txtLHSDeckOverhang_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtLHSDeckOverhang_3, "Enter a distance in millimetres as shown in the diagram when this box is selected" & _
        ". At intermediate supports, the value will be taken as " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "negative.")
        Me._txtLHSDeckOverhang_3.Visible = False
        '
        '_txtLHSDeckOverhang_2
        '
        Me._txtLHSDeckOverhang_2.AcceptsReturn = True
        Me._txtLHSDeckOverhang_2.BackColor = System.Drawing.Color.White
        Me._txtLHSDeckOverhang_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtLHSDeckOverhang_2.ForeColor = System.Drawing.Color.Black
        Me._txtLHSDeckOverhang_2.Location = New System.Drawing.Point(244, 365)
        Me._txtLHSDeckOverhang_2.MaxLength = 0
        Me._txtLHSDeckOverhang_2.Multiline = True
        Me._txtLHSDeckOverhang_2.Name = "_txtLHSDeckOverhang_2"
        Me._txtLHSDeckOverhang_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtLHSDeckOverhang_2.Size = New System.Drawing.Size(49, 19)
        Me._txtLHSDeckOverhang_2.TabIndex = 73
        Me._txtLHSDeckOverhang_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtLHSDeckOverhang_2, "Enter a distance in millimetres as shown in the diagram when this box is selected" & _
        ". At intermediate supports, the value will be taken as " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "negative.")
        Me._txtLHSDeckOverhang_2.Visible = False
        '
        '_txtLHSDeckOverhang_1
        '
        Me._txtLHSDeckOverhang_1.AcceptsReturn = True
        Me._txtLHSDeckOverhang_1.BackColor = System.Drawing.Color.White
        Me._txtLHSDeckOverhang_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtLHSDeckOverhang_1.ForeColor = System.Drawing.Color.Black
        Me._txtLHSDeckOverhang_1.Location = New System.Drawing.Point(197, 365)
        Me._txtLHSDeckOverhang_1.MaxLength = 0
        Me._txtLHSDeckOverhang_1.Multiline = True
        Me._txtLHSDeckOverhang_1.Name = "_txtLHSDeckOverhang_1"
        Me._txtLHSDeckOverhang_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtLHSDeckOverhang_1.Size = New System.Drawing.Size(49, 19)
        Me._txtLHSDeckOverhang_1.TabIndex = 9
        Me._txtLHSDeckOverhang_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtLHSDeckOverhang_1, "Enter a distance in millimetres as shown in the diagram when this box is selected" & _
        ". the value will be taken as " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "negative.")
        '
        '_txtSupportWidth_10
        '
        Me._txtSupportWidth_10.AcceptsReturn = True
        Me._txtSupportWidth_10.BackColor = System.Drawing.Color.White
        Me._txtSupportWidth_10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtSupportWidth_10.ForeColor = System.Drawing.Color.Black
        Me._txtSupportWidth_10.Location = New System.Drawing.Point(628, 274)
        Me._txtSupportWidth_10.MaxLength = 0
        Me._txtSupportWidth_10.Multiline = True
        Me._txtSupportWidth_10.Name = "_txtSupportWidth_10"
        Me._txtSupportWidth_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtSupportWidth_10.Size = New System.Drawing.Size(49, 19)
        Me._txtSupportWidth_10.TabIndex = 41
        Me._txtSupportWidth_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtSupportWidth_10, "Enter the support width. If a support is at the end of a cantilever, enter a value" & _
        " of 0.")
        Me._txtSupportWidth_10.Visible = False
        '
        '_txtSupportWidth_9
        '
        Me._txtSupportWidth_9.AcceptsReturn = True
        Me._txtSupportWidth_9.BackColor = System.Drawing.Color.White
        Me._txtSupportWidth_9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtSupportWidth_9.ForeColor = System.Drawing.Color.Black
        Me._txtSupportWidth_9.Location = New System.Drawing.Point(580, 274)
        Me._txtSupportWidth_9.MaxLength = 0
        Me._txtSupportWidth_9.Multiline = True
        Me._txtSupportWidth_9.Name = "_txtSupportWidth_9"
        Me._txtSupportWidth_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtSupportWidth_9.Size = New System.Drawing.Size(49, 19)
        Me._txtSupportWidth_9.TabIndex = 40
        Me._txtSupportWidth_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtSupportWidth_9, "Enter the support width. If a support is at the end of a cantilever, enter a value" & _
        " of 0.")
        Me._txtSupportWidth_9.Visible = False
        '
        '_txtSupportWidth_8
        '
        Me._txtSupportWidth_8.AcceptsReturn = True
        Me._txtSupportWidth_8.BackColor = System.Drawing.Color.White
        Me._txtSupportWidth_8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtSupportWidth_8.ForeColor = System.Drawing.Color.Black
        Me._txtSupportWidth_8.Location = New System.Drawing.Point(532, 274)
        Me._txtSupportWidth_8.MaxLength = 0
        Me._txtSupportWidth_8.Multiline = True
        Me._txtSupportWidth_8.Name = "_txtSupportWidth_8"
        Me._txtSupportWidth_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtSupportWidth_8.Size = New System.Drawing.Size(49, 19)
        Me._txtSupportWidth_8.TabIndex = 39
        Me._txtSupportWidth_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtSupportWidth_8, "Enter the support width. If a support is at the end of a cantilever, enter a value" & _
        " of 0.")
        Me._txtSupportWidth_8.Visible = False
        '
        '_txtSupportWidth_7
        '
        Me._txtSupportWidth_7.AcceptsReturn = True
        Me._txtSupportWidth_7.BackColor = System.Drawing.Color.White
        Me._txtSupportWidth_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtSupportWidth_7.ForeColor = System.Drawing.Color.Black
        Me._txtSupportWidth_7.Location = New System.Drawing.Point(484, 274)
        Me._txtSupportWidth_7.MaxLength = 0
        Me._txtSupportWidth_7.Multiline = True
        Me._txtSupportWidth_7.Name = "_txtSupportWidth_7"
        Me._txtSupportWidth_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtSupportWidth_7.Size = New System.Drawing.Size(49, 19)
        Me._txtSupportWidth_7.TabIndex = 38
        Me._txtSupportWidth_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtSupportWidth_7, "Enter the support width. If a support is at the end of a cantilever, enter a value" & _
        " of 0.")
        Me._txtSupportWidth_7.Visible = False
        '
        '_txtSupportWidth_6
        '
        Me._txtSupportWidth_6.AcceptsReturn = True
        Me._txtSupportWidth_6.BackColor = System.Drawing.Color.White
        Me._txtSupportWidth_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtSupportWidth_6.ForeColor = System.Drawing.Color.Black
        Me._txtSupportWidth_6.Location = New System.Drawing.Point(436, 274)
        Me._txtSupportWidth_6.MaxLength = 0
        Me._txtSupportWidth_6.Multiline = True
        Me._txtSupportWidth_6.Name = "_txtSupportWidth_6"
        Me._txtSupportWidth_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtSupportWidth_6.Size = New System.Drawing.Size(49, 19)
        Me._txtSupportWidth_6.TabIndex = 37
        Me._txtSupportWidth_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtSupportWidth_6, "Enter the support width. If a support is at the end of a cantilever, enter a value" & _
        " of 0.")
        Me._txtSupportWidth_6.Visible = False
        '
        '_txtSupportWidth_5
        '
        Me._txtSupportWidth_5.AcceptsReturn = True
        Me._txtSupportWidth_5.BackColor = System.Drawing.Color.White
        Me._txtSupportWidth_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtSupportWidth_5.ForeColor = System.Drawing.Color.Black
        Me._txtSupportWidth_5.Location = New System.Drawing.Point(388, 274)
        Me._txtSupportWidth_5.MaxLength = 0
        Me._txtSupportWidth_5.Multiline = True
        Me._txtSupportWidth_5.Name = "_txtSupportWidth_5"
        Me._txtSupportWidth_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtSupportWidth_5.Size = New System.Drawing.Size(49, 19)
        Me._txtSupportWidth_5.TabIndex = 36
        Me._txtSupportWidth_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtSupportWidth_5, "Enter the support width. If a support is at the end of a cantilever, enter a value" & _
        " of 0.")
        Me._txtSupportWidth_5.Visible = False
        '
        '_txtSupportWidth_4
        '
        Me._txtSupportWidth_4.AcceptsReturn = True
        Me._txtSupportWidth_4.BackColor = System.Drawing.Color.White
        Me._txtSupportWidth_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtSupportWidth_4.ForeColor = System.Drawing.Color.Black
        Me._txtSupportWidth_4.Location = New System.Drawing.Point(340, 274)
        Me._txtSupportWidth_4.MaxLength = 0
        Me._txtSupportWidth_4.Multiline = True
        Me._txtSupportWidth_4.Name = "_txtSupportWidth_4"
        Me._txtSupportWidth_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtSupportWidth_4.Size = New System.Drawing.Size(49, 19)
        Me._txtSupportWidth_4.TabIndex = 35
        Me._txtSupportWidth_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtSupportWidth_4, "Enter the support width. If a support is at the end of a cantilever, enter a value" & _
        " of 0.")
        Me._txtSupportWidth_4.Visible = False
        '
        '_txtSupportWidth_3
        '
        Me._txtSupportWidth_3.AcceptsReturn = True
        Me._txtSupportWidth_3.BackColor = System.Drawing.Color.White
        Me._txtSupportWidth_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtSupportWidth_3.ForeColor = System.Drawing.Color.Black
        Me._txtSupportWidth_3.Location = New System.Drawing.Point(292, 274)
        Me._txtSupportWidth_3.MaxLength = 0
        Me._txtSupportWidth_3.Multiline = True
        Me._txtSupportWidth_3.Name = "_txtSupportWidth_3"
        Me._txtSupportWidth_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtSupportWidth_3.Size = New System.Drawing.Size(49, 19)
        Me._txtSupportWidth_3.TabIndex = 34
        Me._txtSupportWidth_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtSupportWidth_3, "Enter the support width. If a support is at the end of a cantilever, enter a value" & _
        " of 0.")
        Me._txtSupportWidth_3.Visible = False
        '
        '_txtSupportWidth_2
        '
        Me._txtSupportWidth_2.AcceptsReturn = True
        Me._txtSupportWidth_2.BackColor = System.Drawing.Color.White
        Me._txtSupportWidth_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtSupportWidth_2.ForeColor = System.Drawing.Color.Black
        Me._txtSupportWidth_2.Location = New System.Drawing.Point(244, 274)
        Me._txtSupportWidth_2.MaxLength = 0
        Me._txtSupportWidth_2.Multiline = True
        Me._txtSupportWidth_2.Name = "_txtSupportWidth_2"
        Me._txtSupportWidth_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtSupportWidth_2.Size = New System.Drawing.Size(49, 19)
        Me._txtSupportWidth_2.TabIndex = 33
        Me._txtSupportWidth_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtSupportWidth_2, "Enter the support width. If a support is at the end of a cantilever, enter a value" & _
        " of 0.")
        '
        '_txtSupportWidth_1
        '
        Me._txtSupportWidth_1.AcceptsReturn = True
        Me._txtSupportWidth_1.BackColor = System.Drawing.Color.White
        Me._txtSupportWidth_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtSupportWidth_1.ForeColor = System.Drawing.Color.Black
        Me._txtSupportWidth_1.Location = New System.Drawing.Point(196, 274)
        Me._txtSupportWidth_1.MaxLength = 0
        Me._txtSupportWidth_1.Multiline = True
        Me._txtSupportWidth_1.Name = "_txtSupportWidth_1"
        Me._txtSupportWidth_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtSupportWidth_1.Size = New System.Drawing.Size(49, 19)
        Me._txtSupportWidth_1.TabIndex = 6
        Me._txtSupportWidth_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtSupportWidth_1, "Enter the width of the leftmost support. If the end span is a cantilever enter a " & _
        "value of 0.")
        '
        '_txtSlabDepth_10
        '
        Me._txtSlabDepth_10.AcceptsReturn = True
        Me._txtSlabDepth_10.BackColor = System.Drawing.Color.White
        Me._txtSlabDepth_10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtSlabDepth_10.ForeColor = System.Drawing.Color.Black
        Me._txtSlabDepth_10.Location = New System.Drawing.Point(652, 213)
        Me._txtSlabDepth_10.MaxLength = 0
        Me._txtSlabDepth_10.Multiline = True
        Me._txtSlabDepth_10.Name = "_txtSlabDepth_10"
        Me._txtSlabDepth_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtSlabDepth_10.Size = New System.Drawing.Size(49, 19)
        Me._txtSlabDepth_10.TabIndex = 32
        Me._txtSlabDepth_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtSlabDepth_10, "Enter the slab depth in millimetres.")
        Me._txtSlabDepth_10.Visible = False
        '
        '_txtSlabDepth_9
        '
        Me._txtSlabDepth_9.AcceptsReturn = True
        Me._txtSlabDepth_9.BackColor = System.Drawing.Color.White
        Me._txtSlabDepth_9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtSlabDepth_9.ForeColor = System.Drawing.Color.Black
        Me._txtSlabDepth_9.Location = New System.Drawing.Point(604, 213)
        Me._txtSlabDepth_9.MaxLength = 0
        Me._txtSlabDepth_9.Multiline = True
        Me._txtSlabDepth_9.Name = "_txtSlabDepth_9"
        Me._txtSlabDepth_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtSlabDepth_9.Size = New System.Drawing.Size(49, 19)
        Me._txtSlabDepth_9.TabIndex = 31
        Me._txtSlabDepth_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtSlabDepth_9, "Enter the slab depth in millimetres.")
        Me._txtSlabDepth_9.Visible = False
        '
        '_txtSlabDepth_8
        '
        Me._txtSlabDepth_8.AcceptsReturn = True
        Me._txtSlabDepth_8.BackColor = System.Drawing.Color.White
        Me._txtSlabDepth_8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtSlabDepth_8.ForeColor = System.Drawing.Color.Black
        Me._txtSlabDepth_8.Location = New System.Drawing.Point(556, 213)
        Me._txtSlabDepth_8.MaxLength = 0
        Me._txtSlabDepth_8.Multiline = True
        Me._txtSlabDepth_8.Name = "_txtSlabDepth_8"
        Me._txtSlabDepth_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtSlabDepth_8.Size = New System.Drawing.Size(49, 19)
        Me._txtSlabDepth_8.TabIndex = 30
        Me._txtSlabDepth_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtSlabDepth_8, "Enter the slab depth in millimetres.")
        Me._txtSlabDepth_8.Visible = False
        '
        '_txtSlabDepth_7
        '
        Me._txtSlabDepth_7.AcceptsReturn = True
        Me._txtSlabDepth_7.BackColor = System.Drawing.Color.White
        Me._txtSlabDepth_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtSlabDepth_7.ForeColor = System.Drawing.Color.Black
        Me._txtSlabDepth_7.Location = New System.Drawing.Point(508, 213)
        Me._txtSlabDepth_7.MaxLength = 0
        Me._txtSlabDepth_7.Multiline = True
        Me._txtSlabDepth_7.Name = "_txtSlabDepth_7"
        Me._txtSlabDepth_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtSlabDepth_7.Size = New System.Drawing.Size(49, 19)
        Me._txtSlabDepth_7.TabIndex = 29
        Me._txtSlabDepth_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtSlabDepth_7, "Enter the slab depth in millimetres.")
        Me._txtSlabDepth_7.Visible = False
        '
        '_txtSlabDepth_6
        '
        Me._txtSlabDepth_6.AcceptsReturn = True
        Me._txtSlabDepth_6.BackColor = System.Drawing.Color.White
        Me._txtSlabDepth_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtSlabDepth_6.ForeColor = System.Drawing.Color.Black
        Me._txtSlabDepth_6.Location = New System.Drawing.Point(460, 213)
        Me._txtSlabDepth_6.MaxLength = 0
        Me._txtSlabDepth_6.Multiline = True
        Me._txtSlabDepth_6.Name = "_txtSlabDepth_6"
        Me._txtSlabDepth_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtSlabDepth_6.Size = New System.Drawing.Size(49, 19)
        Me._txtSlabDepth_6.TabIndex = 28
        Me._txtSlabDepth_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtSlabDepth_6, "Enter the slab depth in millimetres.")
        Me._txtSlabDepth_6.Visible = False
        '
        '_txtSlabDepth_5
        '
        Me._txtSlabDepth_5.AcceptsReturn = True
        Me._txtSlabDepth_5.BackColor = System.Drawing.Color.White
        Me._txtSlabDepth_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtSlabDepth_5.ForeColor = System.Drawing.Color.Black
        Me._txtSlabDepth_5.Location = New System.Drawing.Point(412, 213)
        Me._txtSlabDepth_5.MaxLength = 0
        Me._txtSlabDepth_5.Multiline = True
        Me._txtSlabDepth_5.Name = "_txtSlabDepth_5"
        Me._txtSlabDepth_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtSlabDepth_5.Size = New System.Drawing.Size(49, 19)
        Me._txtSlabDepth_5.TabIndex = 27
        Me._txtSlabDepth_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtSlabDepth_5, "Enter the slab depth in millimetres.")
        Me._txtSlabDepth_5.Visible = False
        '
        '_txtSlabDepth_4
        '
        Me._txtSlabDepth_4.AcceptsReturn = True
        Me._txtSlabDepth_4.BackColor = System.Drawing.Color.White
        Me._txtSlabDepth_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtSlabDepth_4.ForeColor = System.Drawing.Color.Black
        Me._txtSlabDepth_4.Location = New System.Drawing.Point(364, 213)
        Me._txtSlabDepth_4.MaxLength = 0
        Me._txtSlabDepth_4.Multiline = True
        Me._txtSlabDepth_4.Name = "_txtSlabDepth_4"
        Me._txtSlabDepth_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtSlabDepth_4.Size = New System.Drawing.Size(49, 19)
        Me._txtSlabDepth_4.TabIndex = 26
        Me._txtSlabDepth_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtSlabDepth_4, "Enter the slab depth in millimetres.")
        Me._txtSlabDepth_4.Visible = False
        '
        '_txtSlabDepth_3
        '
        Me._txtSlabDepth_3.AcceptsReturn = True
        Me._txtSlabDepth_3.BackColor = System.Drawing.Color.White
        Me._txtSlabDepth_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtSlabDepth_3.ForeColor = System.Drawing.Color.Black
        Me._txtSlabDepth_3.Location = New System.Drawing.Point(316, 213)
        Me._txtSlabDepth_3.MaxLength = 0
        Me._txtSlabDepth_3.Multiline = True
        Me._txtSlabDepth_3.Name = "_txtSlabDepth_3"
        Me._txtSlabDepth_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtSlabDepth_3.Size = New System.Drawing.Size(49, 19)
        Me._txtSlabDepth_3.TabIndex = 25
        Me._txtSlabDepth_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtSlabDepth_3, "Enter the slab depth in millimetres.")
        Me._txtSlabDepth_3.Visible = False
        '
        '_txtSlabDepth_2
        '
        Me._txtSlabDepth_2.AcceptsReturn = True
        Me._txtSlabDepth_2.BackColor = System.Drawing.Color.White
        Me._txtSlabDepth_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtSlabDepth_2.ForeColor = System.Drawing.Color.Black
        Me._txtSlabDepth_2.Location = New System.Drawing.Point(268, 213)
        Me._txtSlabDepth_2.MaxLength = 0
        Me._txtSlabDepth_2.Multiline = True
        Me._txtSlabDepth_2.Name = "_txtSlabDepth_2"
        Me._txtSlabDepth_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtSlabDepth_2.Size = New System.Drawing.Size(49, 19)
        Me._txtSlabDepth_2.TabIndex = 24
        Me._txtSlabDepth_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtSlabDepth_2, "Enter the slab depth in millimetres.")
        Me._txtSlabDepth_2.Visible = False
        '
        '_txtSlabDepth_1
        '
        Me._txtSlabDepth_1.AcceptsReturn = True
        Me._txtSlabDepth_1.BackColor = System.Drawing.Color.White
        Me._txtSlabDepth_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtSlabDepth_1.ForeColor = System.Drawing.Color.Black
        Me._txtSlabDepth_1.Location = New System.Drawing.Point(220, 213)
        Me._txtSlabDepth_1.MaxLength = 0
        Me._txtSlabDepth_1.Multiline = True
        Me._txtSlabDepth_1.Name = "_txtSlabDepth_1"
        Me._txtSlabDepth_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtSlabDepth_1.Size = New System.Drawing.Size(49, 19)
        Me._txtSlabDepth_1.TabIndex = 5
        Me._txtSlabDepth_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtSlabDepth_1, "Enter the slab depth in millimetres. This value will be copied to other spans if " & _
        "blank but can be changed manually if required.")
        '
        '_txtSpanLength_10
        '
        Me._txtSpanLength_10.AcceptsReturn = True
        Me._txtSpanLength_10.BackColor = System.Drawing.Color.White
        Me._txtSpanLength_10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtSpanLength_10.ForeColor = System.Drawing.Color.Black
        Me._txtSpanLength_10.Location = New System.Drawing.Point(652, 194)
        Me._txtSpanLength_10.MaxLength = 0
        Me._txtSpanLength_10.Multiline = True
        Me._txtSpanLength_10.Name = "_txtSpanLength_10"
        Me._txtSpanLength_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtSpanLength_10.Size = New System.Drawing.Size(49, 19)
        Me._txtSpanLength_10.TabIndex = 23
        Me._txtSpanLength_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtSpanLength_10, "Enter a span length in millimetres.")
        Me._txtSpanLength_10.Visible = False
        '
        '_txtSpanLength_9
        '
        Me._txtSpanLength_9.AcceptsReturn = True
        Me._txtSpanLength_9.BackColor = System.Drawing.Color.White
        Me._txtSpanLength_9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtSpanLength_9.ForeColor = System.Drawing.Color.Black
        Me._txtSpanLength_9.Location = New System.Drawing.Point(604, 194)
        Me._txtSpanLength_9.MaxLength = 0
        Me._txtSpanLength_9.Multiline = True
        Me._txtSpanLength_9.Name = "_txtSpanLength_9"
        Me._txtSpanLength_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtSpanLength_9.Size = New System.Drawing.Size(49, 19)
        Me._txtSpanLength_9.TabIndex = 22
        Me._txtSpanLength_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtSpanLength_9, "Enter a span length in millimetres.")
        Me._txtSpanLength_9.Visible = False
        '
        '_txtSpanLength_8
        '
        Me._txtSpanLength_8.AcceptsReturn = True
        Me._txtSpanLength_8.BackColor = System.Drawing.Color.White
        Me._txtSpanLength_8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtSpanLength_8.ForeColor = System.Drawing.Color.Black
        Me._txtSpanLength_8.Location = New System.Drawing.Point(556, 194)
        Me._txtSpanLength_8.MaxLength = 0
        Me._txtSpanLength_8.Multiline = True
        Me._txtSpanLength_8.Name = "_txtSpanLength_8"
        Me._txtSpanLength_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtSpanLength_8.Size = New System.Drawing.Size(49, 19)
        Me._txtSpanLength_8.TabIndex = 21
        Me._txtSpanLength_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtSpanLength_8, "Enter a span length in millimetres.")
        Me._txtSpanLength_8.Visible = False
        '
        '_txtSpanLength_7
        '
        Me._txtSpanLength_7.AcceptsReturn = True
        Me._txtSpanLength_7.BackColor = System.Drawing.Color.White
        Me._txtSpanLength_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtSpanLength_7.ForeColor = System.Drawing.Color.Black
        Me._txtSpanLength_7.Location = New System.Drawing.Point(508, 194)
        Me._txtSpanLength_7.MaxLength = 0
        Me._txtSpanLength_7.Multiline = True
        Me._txtSpanLength_7.Name = "_txtSpanLength_7"
        Me._txtSpanLength_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtSpanLength_7.Size = New System.Drawing.Size(49, 19)
        Me._txtSpanLength_7.TabIndex = 20
        Me._txtSpanLength_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtSpanLength_7, "Enter a span length in millimetres.")
        Me._txtSpanLength_7.Visible = False
        '
        '_txtSpanLength_6
        '
        Me._txtSpanLength_6.AcceptsReturn = True
        Me._txtSpanLength_6.BackColor = System.Drawing.Color.White
        Me._txtSpanLength_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtSpanLength_6.ForeColor = System.Drawing.Color.Black
        Me._txtSpanLength_6.Location = New System.Drawing.Point(460, 194)
        Me._txtSpanLength_6.MaxLength = 0
        Me._txtSpanLength_6.Multiline = True
        Me._txtSpanLength_6.Name = "_txtSpanLength_6"
        Me._txtSpanLength_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtSpanLength_6.Size = New System.Drawing.Size(49, 19)
        Me._txtSpanLength_6.TabIndex = 19
        Me._txtSpanLength_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtSpanLength_6, "Enter a span length in millimetres.")
        Me._txtSpanLength_6.Visible = False
        '
        '_txtSpanLength_5
        '
        Me._txtSpanLength_5.AcceptsReturn = True
        Me._txtSpanLength_5.BackColor = System.Drawing.Color.White
        Me._txtSpanLength_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtSpanLength_5.ForeColor = System.Drawing.Color.Black
        Me._txtSpanLength_5.Location = New System.Drawing.Point(412, 194)
        Me._txtSpanLength_5.MaxLength = 0
        Me._txtSpanLength_5.Multiline = True
        Me._txtSpanLength_5.Name = "_txtSpanLength_5"
        Me._txtSpanLength_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtSpanLength_5.Size = New System.Drawing.Size(49, 19)
        Me._txtSpanLength_5.TabIndex = 18
        Me._txtSpanLength_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtSpanLength_5, "Enter a span length in millimetres.")
        Me._txtSpanLength_5.Visible = False
        '
        '_txtSpanLength_4
        '
        Me._txtSpanLength_4.AcceptsReturn = True
        Me._txtSpanLength_4.BackColor = System.Drawing.Color.White
        Me._txtSpanLength_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtSpanLength_4.ForeColor = System.Drawing.Color.Black
        Me._txtSpanLength_4.Location = New System.Drawing.Point(364, 194)
        Me._txtSpanLength_4.MaxLength = 0
        Me._txtSpanLength_4.Multiline = True
        Me._txtSpanLength_4.Name = "_txtSpanLength_4"
        Me._txtSpanLength_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtSpanLength_4.Size = New System.Drawing.Size(49, 19)
        Me._txtSpanLength_4.TabIndex = 17
        Me._txtSpanLength_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtSpanLength_4, "Enter a span length in millimetres.")
        Me._txtSpanLength_4.Visible = False
        '
        '_txtSpanLength_3
        '
        Me._txtSpanLength_3.AcceptsReturn = True
        Me._txtSpanLength_3.BackColor = System.Drawing.Color.White
        Me._txtSpanLength_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtSpanLength_3.ForeColor = System.Drawing.Color.Black
        Me._txtSpanLength_3.Location = New System.Drawing.Point(316, 194)
        Me._txtSpanLength_3.MaxLength = 0
        Me._txtSpanLength_3.Multiline = True
        Me._txtSpanLength_3.Name = "_txtSpanLength_3"
        Me._txtSpanLength_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtSpanLength_3.Size = New System.Drawing.Size(49, 19)
        Me._txtSpanLength_3.TabIndex = 16
        Me._txtSpanLength_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtSpanLength_3, "Enter a span length in millimetres.")
        Me._txtSpanLength_3.Visible = False
        '
        '_txtSpanLength_2
        '
        Me._txtSpanLength_2.AcceptsReturn = True
        Me._txtSpanLength_2.BackColor = System.Drawing.Color.White
        Me._txtSpanLength_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtSpanLength_2.ForeColor = System.Drawing.Color.Black
        Me._txtSpanLength_2.Location = New System.Drawing.Point(268, 194)
        Me._txtSpanLength_2.MaxLength = 0
        Me._txtSpanLength_2.Multiline = True
        Me._txtSpanLength_2.Name = "_txtSpanLength_2"
        Me._txtSpanLength_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtSpanLength_2.Size = New System.Drawing.Size(49, 19)
        Me._txtSpanLength_2.TabIndex = 15
        Me._txtSpanLength_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtSpanLength_2, "Enter a span length in millimetres.")
        Me._txtSpanLength_2.Visible = False
        '
        '_txtSpanLength_1
        '
        Me._txtSpanLength_1.AcceptsReturn = True
        Me._txtSpanLength_1.BackColor = System.Drawing.Color.White
        Me._txtSpanLength_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtSpanLength_1.ForeColor = System.Drawing.Color.Black
        Me._txtSpanLength_1.Location = New System.Drawing.Point(220, 194)
        Me._txtSpanLength_1.MaxLength = 0
        Me._txtSpanLength_1.Multiline = True
        Me._txtSpanLength_1.Name = "_txtSpanLength_1"
        Me._txtSpanLength_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtSpanLength_1.Size = New System.Drawing.Size(49, 19)
        Me._txtSpanLength_1.TabIndex = 4
        Me._txtSpanLength_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtSpanLength_1, "Enter a span length in millimetres. If other span lengths are blank this value wil" & _
        "l be copied automatically but you can change the values manually if required.")
        '
        'txtNoofSpans
        '
        Me.txtNoofSpans.AcceptsReturn = True
        Me.txtNoofSpans.BackColor = System.Drawing.Color.White
        Me.txtNoofSpans.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNoofSpans.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNoofSpans.Location = New System.Drawing.Point(92, 145)
        Me.txtNoofSpans.MaxLength = 0
        Me.txtNoofSpans.Multiline = True
        Me.txtNoofSpans.Name = "txtNoofSpans"
        Me.txtNoofSpans.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNoofSpans.Size = New System.Drawing.Size(33, 20)
        Me.txtNoofSpans.TabIndex = 3
        Me.txtNoofSpans.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtNoofSpans, "Enter the number of spans you wish to analyse in this box. ")
        '
        'lblBandBeamDepth
        '
        Me.lblBandBeamDepth.BackColor = System.Drawing.Color.Transparent
        Me.lblBandBeamDepth.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblBandBeamDepth.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBandBeamDepth.ForeColor = System.Drawing.Color.Black
        Me.lblBandBeamDepth.Location = New System.Drawing.Point(12, 293)
        Me.lblBandBeamDepth.Name = "lblBandBeamDepth"
        Me.lblBandBeamDepth.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBandBeamDepth.Size = New System.Drawing.Size(185, 19)
        Me.lblBandBeamDepth.TabIndex = 146
        Me.lblBandBeamDepth.Text = "Total band beam depth (mm)"
        Me.ToolTip1.SetToolTip(Me.lblBandBeamDepth, "Enter the depth of the band beam. This value must be more than the depths of the " & _
        "adjoining slabs.")
        Me.lblBandBeamDepth.Visible = False
        '
        'lblDeckTerminate
        '
        Me.lblDeckTerminate.BackColor = System.Drawing.Color.Transparent
        Me.lblDeckTerminate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDeckTerminate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDeckTerminate.ForeColor = System.Drawing.Color.Black
        Me.lblDeckTerminate.Location = New System.Drawing.Point(12, 333)
        Me.lblDeckTerminate.Name = "lblDeckTerminate"
        Me.lblDeckTerminate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDeckTerminate.Size = New System.Drawing.Size(185, 33)
        Me.lblDeckTerminate.TabIndex = 120
        Me.lblDeckTerminate.Text = "Distance from support centreline to end of decking  (mm)"
        Me.ToolTip1.SetToolTip(Me.lblDeckTerminate, "Enter a distance in millimetres as shown in the diagram agr At intermediate suppor" & _
        "ts, the value must be negative.")
        '
        'lblProjectName
        '
        Me.lblProjectName.BackColor = System.Drawing.Color.Gainsboro
        Me.lblProjectName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblProjectName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblProjectName.ForeColor = System.Drawing.Color.Black
        Me.lblProjectName.Location = New System.Drawing.Point(12, 34)
        Me.lblProjectName.Name = "lblProjectName"
        Me.lblProjectName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblProjectName.Size = New System.Drawing.Size(102, 19)
        Me.lblProjectName.TabIndex = 117
        Me.lblProjectName.Text = "Project Name"
        Me.lblProjectName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblProjectName, "Type in a name for your project")
        '
        'lblRHSDeckOverhang
        '
        Me.lblRHSDeckOverhang.BackColor = System.Drawing.Color.Transparent
        Me.lblRHSDeckOverhang.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblRHSDeckOverhang.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRHSDeckOverhang.ForeColor = System.Drawing.Color.Black
        Me.lblRHSDeckOverhang.Location = New System.Drawing.Point(44, 384)
        Me.lblRHSDeckOverhang.Name = "lblRHSDeckOverhang"
        Me.lblRHSDeckOverhang.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRHSDeckOverhang.Size = New System.Drawing.Size(153, 19)
        Me.lblRHSDeckOverhang.TabIndex = 116
        Me.lblRHSDeckOverhang.Text = "On RHS of centreline (Y)"
        Me.ToolTip1.SetToolTip(Me.lblRHSDeckOverhang, "Enter a distance in millimetres as shown in the diagram when this box is selected" & _
        ". At intermediate supports, the value must be negative.")
        '
        'lblOverhang
        '
        Me.lblOverhang.BackColor = System.Drawing.Color.Transparent
        Me.lblOverhang.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblOverhang.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblOverhang.ForeColor = System.Drawing.Color.Black
        Me.lblOverhang.Location = New System.Drawing.Point(44, 367)
        Me.lblOverhang.Name = "lblOverhang"
        Me.lblOverhang.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblOverhang.Size = New System.Drawing.Size(153, 19)
        Me.lblOverhang.TabIndex = 115
        Me.lblOverhang.Text = "On LHS of centreline (X)"
        Me.ToolTip1.SetToolTip(Me.lblOverhang, "Enter a distance in millimetres as shown in the diagram when this box is selected" & _
        ". At intermediate supports, the value must be negative.")
        '
        'lblDeckEnd
        '
        Me.lblDeckEnd.BackColor = System.Drawing.Color.Transparent
        Me.lblDeckEnd.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDeckEnd.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDeckEnd.ForeColor = System.Drawing.Color.Black
        Me.lblDeckEnd.Location = New System.Drawing.Point(12, 315)
        Me.lblDeckEnd.Name = "lblDeckEnd"
        Me.lblDeckEnd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDeckEnd.Size = New System.Drawing.Size(185, 19)
        Me.lblDeckEnd.TabIndex = 114
        Me.lblDeckEnd.Text = "Is decking terminated at support?"
        Me.ToolTip1.SetToolTip(Me.lblDeckEnd, "Enter ""y"" or ""n"". Decking must terminate at first and last supports. It may also b" & _
        "e terminated at an intermediate support.")
        '
        'lblSupportWidth
        '
        Me.lblSupportWidth.BackColor = System.Drawing.Color.Transparent
        Me.lblSupportWidth.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSupportWidth.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSupportWidth.ForeColor = System.Drawing.Color.Black
        Me.lblSupportWidth.Location = New System.Drawing.Point(12, 274)
        Me.lblSupportWidth.Name = "lblSupportWidth"
        Me.lblSupportWidth.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSupportWidth.Size = New System.Drawing.Size(185, 19)
        Me.lblSupportWidth.TabIndex = 112
        Me.lblSupportWidth.Text = "Support width (mm)"
        Me.ToolTip1.SetToolTip(Me.lblSupportWidth, "Enter the width of the leftmost support. If the end span is a cantilever enter a " & _
        "value of 0.")
        '
        'lblSlabDep
        '
        Me.lblSlabDep.BackColor = System.Drawing.Color.Transparent
        Me.lblSlabDep.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSlabDep.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSlabDep.ForeColor = System.Drawing.Color.Black
        Me.lblSlabDep.Location = New System.Drawing.Point(12, 213)
        Me.lblSlabDep.Name = "lblSlabDep"
        Me.lblSlabDep.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSlabDep.Size = New System.Drawing.Size(209, 19)
        Me.lblSlabDep.TabIndex = 111
        Me.lblSlabDep.Text = "Slab depth (mm)"
        Me.ToolTip1.SetToolTip(Me.lblSlabDep, "The slab depths must be entered in millimetres.")
        '
        'lblSpan
        '
        Me.lblSpan.BackColor = System.Drawing.Color.Transparent
        Me.lblSpan.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSpan.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSpan.ForeColor = System.Drawing.Color.Black
        Me.lblSpan.Location = New System.Drawing.Point(12, 194)
        Me.lblSpan.Name = "lblSpan"
        Me.lblSpan.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSpan.Size = New System.Drawing.Size(209, 19)
        Me.lblSpan.TabIndex = 90
        Me.lblSpan.Text = "Centre to centre span length (mm)"
        Me.ToolTip1.SetToolTip(Me.lblSpan, "Each span length must be entered in millimeters.")
        '
        'lblNoofSpans
        '
        Me.lblNoofSpans.BackColor = System.Drawing.Color.Transparent
        Me.lblNoofSpans.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblNoofSpans.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNoofSpans.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNoofSpans.Location = New System.Drawing.Point(11, 146)
        Me.lblNoofSpans.Name = "lblNoofSpans"
        Me.lblNoofSpans.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNoofSpans.Size = New System.Drawing.Size(81, 19)
        Me.lblNoofSpans.TabIndex = 0
        Me.lblNoofSpans.Text = "No of spans"
        Me.ToolTip1.SetToolTip(Me.lblNoofSpans, "Enter the total number of spans.")
        '
        'lblFrameType
        '
        Me.lblFrameType.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblFrameType.Location = New System.Drawing.Point(0, 0)
        Me.lblFrameType.Name = "lblFrameType"
        Me.lblFrameType.Size = New System.Drawing.Size(104, 22)
        Me.lblFrameType.TabIndex = 167
        Me.lblFrameType.Text = "Building frame type"
        Me.lblFrameType.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblFrameType, "Choose frame type. Greater unpropped spans can be achieved in some cases where st" & _
        "eel frame is being used.")
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Picture1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Picture1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(12, 410)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture1.Size = New System.Drawing.Size(785, 186)
        Me.Picture1.TabIndex = 109
        Me.Picture1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Picture1, "Input information shown graphically here when Draw Input is selected")
        '
        'cmdDrawInput
        '
        Me.cmdDrawInput.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.cmdDrawInput.Location = New System.Drawing.Point(359, 609)
        Me.cmdDrawInput.Name = "cmdDrawInput"
        Me.cmdDrawInput.Size = New System.Drawing.Size(126, 22)
        Me.cmdDrawInput.TabIndex = 173
        Me.cmdDrawInput.Text = "Draw Input"
        Me.ToolTip1.SetToolTip(Me.cmdDrawInput, "Click to draw input for visual verification")
        Me.cmdDrawInput.UseVisualStyleBackColor = False
        '
        'FmwkInput
        '
        Me.FmwkInput.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.FmwkInput.Location = New System.Drawing.Point(527, 609)
        Me.FmwkInput.Name = "FmwkInput"
        Me.FmwkInput.Size = New System.Drawing.Size(126, 22)
        Me.FmwkInput.TabIndex = 165
        Me.FmwkInput.Text = "Formwork Input >>"
        Me.ToolTip1.SetToolTip(Me.FmwkInput, "Click to go to Formwork Input Screen")
        Me.FmwkInput.UseVisualStyleBackColor = False
        '
        'CompositeInput
        '
        Me.CompositeInput.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.CompositeInput.Location = New System.Drawing.Point(663, 609)
        Me.CompositeInput.Name = "CompositeInput"
        Me.CompositeInput.Size = New System.Drawing.Size(126, 22)
        Me.CompositeInput.TabIndex = 166
        Me.CompositeInput.Text = "Composite Input >>"
        Me.ToolTip1.SetToolTip(Me.CompositeInput, "Click to go to Composite Input Screen")
        Me.CompositeInput.UseVisualStyleBackColor = False
        Me.CompositeInput.Visible = False
        '
        'lblRibAttach
        '
        Me.lblRibAttach.Location = New System.Drawing.Point(289, 88)
        Me.lblRibAttach.Name = "lblRibAttach"
        Me.lblRibAttach.Size = New System.Drawing.Size(138, 33)
        Me.lblRibAttach.TabIndex = 169
        Me.lblRibAttach.Text = "Include JalroLia Plus along full length of span?"
        Me.lblRibAttach.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFRR
        '
        Me.lblFRR.Location = New System.Drawing.Point(289, 61)
        Me.lblFRR.Name = "lblFRR"
        Me.lblFRR.Size = New System.Drawing.Size(141, 22)
        Me.lblFRR.TabIndex = 170
        Me.lblFRR.Text = "Fire resistance rating (min)"
        Me.lblFRR.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCHPThickness
        '
        Me.lblCHPThickness.Location = New System.Drawing.Point(12, 87)
        Me.lblCHPThickness.Name = "lblCHPThickness"
        Me.lblCHPThickness.Size = New System.Drawing.Size(107, 35)
        Me.lblCHPThickness.TabIndex = 168
        Me.lblCHPThickness.Text = "JalroLia decking thickness (mm)"
        Me.lblCHPThickness.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdPrintForm
        '
        Me.cmdPrintForm.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPrintForm.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPrintForm.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPrintForm.Location = New System.Drawing.Point(628, 58)
        Me.cmdPrintForm.Name = "cmdPrintForm"
        Me.cmdPrintForm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPrintForm.Size = New System.Drawing.Size(61, 22)
        Me.cmdPrintForm.TabIndex = 149
        Me.cmdPrintForm.Text = "PrintForm"
        Me.cmdPrintForm.UseVisualStyleBackColor = False
        Me.cmdPrintForm.Visible = False
        '
        'cmdCapture
        '
        Me.cmdCapture.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCapture.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCapture.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCapture.Location = New System.Drawing.Point(596, 26)
        Me.cmdCapture.Name = "cmdCapture"
        Me.cmdCapture.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCapture.Size = New System.Drawing.Size(52, 22)
        Me.cmdCapture.TabIndex = 148
        Me.cmdCapture.Text = "Capture"
        Me.cmdCapture.UseVisualStyleBackColor = False
        Me.cmdCapture.Visible = False
        '
        'CommonDialog1Font
        '
        Me.CommonDialog1Font.Color = System.Drawing.SystemColors.ControlText
        '
        '_LblSpanNo_10
        '
        Me._LblSpanNo_10.BackColor = System.Drawing.Color.Gainsboro
        Me._LblSpanNo_10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._LblSpanNo_10.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblSpanNo_10.ForeColor = System.Drawing.Color.Black
        Me._LblSpanNo_10.Location = New System.Drawing.Point(652, 170)
        Me._LblSpanNo_10.Name = "_LblSpanNo_10"
        Me._LblSpanNo_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblSpanNo_10.Size = New System.Drawing.Size(49, 17)
        Me._LblSpanNo_10.TabIndex = 142
        Me._LblSpanNo_10.Text = "10"
        Me._LblSpanNo_10.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._LblSpanNo_10.Visible = False
        '
        '_lblSupportNo_11
        '
        Me._lblSupportNo_11.BackColor = System.Drawing.Color.Gainsboro
        Me._lblSupportNo_11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblSupportNo_11.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblSupportNo_11.ForeColor = System.Drawing.Color.Black
        Me._lblSupportNo_11.Location = New System.Drawing.Point(675, 254)
        Me._lblSupportNo_11.Name = "_lblSupportNo_11"
        Me._lblSupportNo_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSupportNo_11.Size = New System.Drawing.Size(49, 17)
        Me._lblSupportNo_11.TabIndex = 140
        Me._lblSupportNo_11.Text = "11"
        Me._lblSupportNo_11.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._lblSupportNo_11.Visible = False
        '
        '_lblSupportNo_10
        '
        Me._lblSupportNo_10.BackColor = System.Drawing.Color.Gainsboro
        Me._lblSupportNo_10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblSupportNo_10.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblSupportNo_10.ForeColor = System.Drawing.Color.Black
        Me._lblSupportNo_10.Location = New System.Drawing.Point(628, 254)
        Me._lblSupportNo_10.Name = "_lblSupportNo_10"
        Me._lblSupportNo_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSupportNo_10.Size = New System.Drawing.Size(48, 17)
        Me._lblSupportNo_10.TabIndex = 139
        Me._lblSupportNo_10.Text = "10"
        Me._lblSupportNo_10.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._lblSupportNo_10.Visible = False
        '
        '_lblSupportNo_9
        '
        Me._lblSupportNo_9.BackColor = System.Drawing.Color.Gainsboro
        Me._lblSupportNo_9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblSupportNo_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblSupportNo_9.ForeColor = System.Drawing.Color.Black
        Me._lblSupportNo_9.Location = New System.Drawing.Point(580, 254)
        Me._lblSupportNo_9.Name = "_lblSupportNo_9"
        Me._lblSupportNo_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSupportNo_9.Size = New System.Drawing.Size(49, 17)
        Me._lblSupportNo_9.TabIndex = 138
        Me._lblSupportNo_9.Text = "9"
        Me._lblSupportNo_9.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._lblSupportNo_9.Visible = False
        '
        '_lblSupportNo_8
        '
        Me._lblSupportNo_8.BackColor = System.Drawing.Color.Gainsboro
        Me._lblSupportNo_8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblSupportNo_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblSupportNo_8.ForeColor = System.Drawing.Color.Black
        Me._lblSupportNo_8.Location = New System.Drawing.Point(532, 254)
        Me._lblSupportNo_8.Name = "_lblSupportNo_8"
        Me._lblSupportNo_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSupportNo_8.Size = New System.Drawing.Size(49, 17)
        Me._lblSupportNo_8.TabIndex = 137
        Me._lblSupportNo_8.Text = "8"
        Me._lblSupportNo_8.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._lblSupportNo_8.Visible = False
        '
        '_lblSupportNo_7
        '
        Me._lblSupportNo_7.BackColor = System.Drawing.Color.Gainsboro
        Me._lblSupportNo_7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblSupportNo_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblSupportNo_7.ForeColor = System.Drawing.Color.Black
        Me._lblSupportNo_7.Location = New System.Drawing.Point(484, 254)
        Me._lblSupportNo_7.Name = "_lblSupportNo_7"
        Me._lblSupportNo_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSupportNo_7.Size = New System.Drawing.Size(49, 17)
        Me._lblSupportNo_7.TabIndex = 136
        Me._lblSupportNo_7.Text = "7"
        Me._lblSupportNo_7.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._lblSupportNo_7.Visible = False
        '
        '_lblSupportNo_6
        '
        Me._lblSupportNo_6.BackColor = System.Drawing.Color.Gainsboro
        Me._lblSupportNo_6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblSupportNo_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblSupportNo_6.ForeColor = System.Drawing.Color.Black
        Me._lblSupportNo_6.Location = New System.Drawing.Point(436, 254)
        Me._lblSupportNo_6.Name = "_lblSupportNo_6"
        Me._lblSupportNo_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSupportNo_6.Size = New System.Drawing.Size(49, 17)
        Me._lblSupportNo_6.TabIndex = 135
        Me._lblSupportNo_6.Text = "6"
        Me._lblSupportNo_6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._lblSupportNo_6.Visible = False
        '
        '_lblSupportNo_5
        '
        Me._lblSupportNo_5.BackColor = System.Drawing.Color.Gainsboro
        Me._lblSupportNo_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblSupportNo_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblSupportNo_5.ForeColor = System.Drawing.Color.Black
        Me._lblSupportNo_5.Location = New System.Drawing.Point(388, 254)
        Me._lblSupportNo_5.Name = "_lblSupportNo_5"
        Me._lblSupportNo_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSupportNo_5.Size = New System.Drawing.Size(49, 17)
        Me._lblSupportNo_5.TabIndex = 134
        Me._lblSupportNo_5.Text = "5"
        Me._lblSupportNo_5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._lblSupportNo_5.Visible = False
        '
        '_lblSupportNo_4
        '
        Me._lblSupportNo_4.BackColor = System.Drawing.Color.Gainsboro
        Me._lblSupportNo_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblSupportNo_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblSupportNo_4.ForeColor = System.Drawing.Color.Black
        Me._lblSupportNo_4.Location = New System.Drawing.Point(340, 254)
        Me._lblSupportNo_4.Name = "_lblSupportNo_4"
        Me._lblSupportNo_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSupportNo_4.Size = New System.Drawing.Size(49, 17)
        Me._lblSupportNo_4.TabIndex = 133
        Me._lblSupportNo_4.Text = "4"
        Me._lblSupportNo_4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._lblSupportNo_4.Visible = False
        '
        '_lblSupportNo_3
        '
        Me._lblSupportNo_3.BackColor = System.Drawing.Color.Gainsboro
        Me._lblSupportNo_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblSupportNo_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblSupportNo_3.ForeColor = System.Drawing.Color.Black
        Me._lblSupportNo_3.Location = New System.Drawing.Point(292, 254)
        Me._lblSupportNo_3.Name = "_lblSupportNo_3"
        Me._lblSupportNo_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSupportNo_3.Size = New System.Drawing.Size(49, 17)
        Me._lblSupportNo_3.TabIndex = 132
        Me._lblSupportNo_3.Text = "3"
        Me._lblSupportNo_3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._lblSupportNo_3.Visible = False
        '
        '_lblSupportNo_2
        '
        Me._lblSupportNo_2.BackColor = System.Drawing.Color.Gainsboro
        Me._lblSupportNo_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblSupportNo_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblSupportNo_2.ForeColor = System.Drawing.Color.Black
        Me._lblSupportNo_2.Location = New System.Drawing.Point(244, 254)
        Me._lblSupportNo_2.Name = "_lblSupportNo_2"
        Me._lblSupportNo_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSupportNo_2.Size = New System.Drawing.Size(49, 17)
        Me._lblSupportNo_2.TabIndex = 131
        Me._lblSupportNo_2.Text = "2"
        Me._lblSupportNo_2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lblSupportNo_1
        '
        Me._lblSupportNo_1.BackColor = System.Drawing.Color.Gainsboro
        Me._lblSupportNo_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblSupportNo_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblSupportNo_1.ForeColor = System.Drawing.Color.Black
        Me._lblSupportNo_1.Location = New System.Drawing.Point(196, 254)
        Me._lblSupportNo_1.Name = "_lblSupportNo_1"
        Me._lblSupportNo_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSupportNo_1.Size = New System.Drawing.Size(49, 17)
        Me._lblSupportNo_1.TabIndex = 130
        Me._lblSupportNo_1.Text = "1"
        Me._lblSupportNo_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_LblSpanNo_9
        '
        Me._LblSpanNo_9.BackColor = System.Drawing.Color.Gainsboro
        Me._LblSpanNo_9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._LblSpanNo_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblSpanNo_9.ForeColor = System.Drawing.Color.Black
        Me._LblSpanNo_9.Location = New System.Drawing.Point(604, 170)
        Me._LblSpanNo_9.Name = "_LblSpanNo_9"
        Me._LblSpanNo_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblSpanNo_9.Size = New System.Drawing.Size(49, 17)
        Me._LblSpanNo_9.TabIndex = 129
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
        Me._LblSpanNo_8.Location = New System.Drawing.Point(556, 170)
        Me._LblSpanNo_8.Name = "_LblSpanNo_8"
        Me._LblSpanNo_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblSpanNo_8.Size = New System.Drawing.Size(49, 17)
        Me._LblSpanNo_8.TabIndex = 128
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
        Me._LblSpanNo_7.Location = New System.Drawing.Point(508, 170)
        Me._LblSpanNo_7.Name = "_LblSpanNo_7"
        Me._LblSpanNo_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblSpanNo_7.Size = New System.Drawing.Size(49, 17)
        Me._LblSpanNo_7.TabIndex = 127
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
        Me._LblSpanNo_6.Location = New System.Drawing.Point(460, 170)
        Me._LblSpanNo_6.Name = "_LblSpanNo_6"
        Me._LblSpanNo_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblSpanNo_6.Size = New System.Drawing.Size(49, 17)
        Me._LblSpanNo_6.TabIndex = 126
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
        Me._LblSpanNo_5.Location = New System.Drawing.Point(412, 170)
        Me._LblSpanNo_5.Name = "_LblSpanNo_5"
        Me._LblSpanNo_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblSpanNo_5.Size = New System.Drawing.Size(49, 17)
        Me._LblSpanNo_5.TabIndex = 125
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
        Me._LblSpanNo_4.Location = New System.Drawing.Point(364, 170)
        Me._LblSpanNo_4.Name = "_LblSpanNo_4"
        Me._LblSpanNo_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblSpanNo_4.Size = New System.Drawing.Size(49, 17)
        Me._LblSpanNo_4.TabIndex = 124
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
        Me._LblSpanNo_3.Location = New System.Drawing.Point(316, 170)
        Me._LblSpanNo_3.Name = "_LblSpanNo_3"
        Me._LblSpanNo_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblSpanNo_3.Size = New System.Drawing.Size(49, 17)
        Me._LblSpanNo_3.TabIndex = 123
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
        Me._LblSpanNo_2.Location = New System.Drawing.Point(268, 170)
        Me._LblSpanNo_2.Name = "_LblSpanNo_2"
        Me._LblSpanNo_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblSpanNo_2.Size = New System.Drawing.Size(49, 17)
        Me._LblSpanNo_2.TabIndex = 122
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
        Me._LblSpanNo_1.Location = New System.Drawing.Point(220, 170)
        Me._LblSpanNo_1.Name = "_LblSpanNo_1"
        Me._LblSpanNo_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblSpanNo_1.Size = New System.Drawing.Size(49, 17)
        Me._LblSpanNo_1.TabIndex = 121
        Me._LblSpanNo_1.Text = "1"
        Me._LblSpanNo_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'labelSpanNumber
        '
        Me.labelSpanNumber.BackColor = System.Drawing.Color.Gainsboro
        Me.labelSpanNumber.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.labelSpanNumber.Cursor = System.Windows.Forms.Cursors.Default
        Me.labelSpanNumber.ForeColor = System.Drawing.Color.Black
        Me.labelSpanNumber.Location = New System.Drawing.Point(12, 170)
        Me.labelSpanNumber.Name = "labelSpanNumber"
        Me.labelSpanNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.labelSpanNumber.Size = New System.Drawing.Size(209, 17)
        Me.labelSpanNumber.TabIndex = 118
        Me.labelSpanNumber.Text = "Span number"
        '
        'lblSupNo
        '
        Me.lblSupNo.BackColor = System.Drawing.Color.Gainsboro
        Me.lblSupNo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSupNo.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSupNo.ForeColor = System.Drawing.Color.Black
        Me.lblSupNo.Location = New System.Drawing.Point(12, 254)
        Me.lblSupNo.Name = "lblSupNo"
        Me.lblSupNo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSupNo.Size = New System.Drawing.Size(185, 17)
        Me.lblSupNo.TabIndex = 119
        Me.lblSupNo.Text = "Support number"
        '
        '_lblIsCantilever_10
        '
        Me._lblIsCantilever_10.BackColor = System.Drawing.Color.Transparent
        Me._lblIsCantilever_10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblIsCantilever_10.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblIsCantilever_10.ForeColor = System.Drawing.Color.Black
        Me._lblIsCantilever_10.Location = New System.Drawing.Point(652, 233)
        Me._lblIsCantilever_10.Name = "_lblIsCantilever_10"
        Me._lblIsCantilever_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblIsCantilever_10.Size = New System.Drawing.Size(49, 19)
        Me._lblIsCantilever_10.TabIndex = 62
        Me._lblIsCantilever_10.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._lblIsCantilever_10.Visible = False
        '
        '_lblIsCantilever_9
        '
        Me._lblIsCantilever_9.BackColor = System.Drawing.Color.Transparent
        Me._lblIsCantilever_9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblIsCantilever_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblIsCantilever_9.ForeColor = System.Drawing.Color.Black
        Me._lblIsCantilever_9.Location = New System.Drawing.Point(604, 233)
        Me._lblIsCantilever_9.Name = "_lblIsCantilever_9"
        Me._lblIsCantilever_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblIsCantilever_9.Size = New System.Drawing.Size(49, 19)
        Me._lblIsCantilever_9.TabIndex = 61
        Me._lblIsCantilever_9.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._lblIsCantilever_9.Visible = False
        '
        '_lblIsCantilever_8
        '
        Me._lblIsCantilever_8.BackColor = System.Drawing.Color.Transparent
        Me._lblIsCantilever_8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblIsCantilever_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblIsCantilever_8.ForeColor = System.Drawing.Color.Black
        Me._lblIsCantilever_8.Location = New System.Drawing.Point(556, 233)
        Me._lblIsCantilever_8.Name = "_lblIsCantilever_8"
        Me._lblIsCantilever_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblIsCantilever_8.Size = New System.Drawing.Size(49, 19)
        Me._lblIsCantilever_8.TabIndex = 60
        Me._lblIsCantilever_8.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._lblIsCantilever_8.Visible = False
        '
        '_lblIsCantilever_7
        '
        Me._lblIsCantilever_7.BackColor = System.Drawing.Color.Transparent
        Me._lblIsCantilever_7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblIsCantilever_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblIsCantilever_7.ForeColor = System.Drawing.Color.Black
        Me._lblIsCantilever_7.Location = New System.Drawing.Point(508, 233)
        Me._lblIsCantilever_7.Name = "_lblIsCantilever_7"
        Me._lblIsCantilever_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblIsCantilever_7.Size = New System.Drawing.Size(49, 19)
        Me._lblIsCantilever_7.TabIndex = 59
        Me._lblIsCantilever_7.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._lblIsCantilever_7.Visible = False
        '
        '_lblIsCantilever_6
        '
        Me._lblIsCantilever_6.BackColor = System.Drawing.Color.Transparent
        Me._lblIsCantilever_6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblIsCantilever_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblIsCantilever_6.ForeColor = System.Drawing.Color.Black
        Me._lblIsCantilever_6.Location = New System.Drawing.Point(460, 233)
        Me._lblIsCantilever_6.Name = "_lblIsCantilever_6"
        Me._lblIsCantilever_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblIsCantilever_6.Size = New System.Drawing.Size(49, 19)
        Me._lblIsCantilever_6.TabIndex = 58
        Me._lblIsCantilever_6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._lblIsCantilever_6.Visible = False
        '
        '_lblIsCantilever_5
        '
        Me._lblIsCantilever_5.BackColor = System.Drawing.Color.Transparent
        Me._lblIsCantilever_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblIsCantilever_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblIsCantilever_5.ForeColor = System.Drawing.Color.Black
        Me._lblIsCantilever_5.Location = New System.Drawing.Point(412, 233)
        Me._lblIsCantilever_5.Name = "_lblIsCantilever_5"
        Me._lblIsCantilever_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblIsCantilever_5.Size = New System.Drawing.Size(49, 19)
        Me._lblIsCantilever_5.TabIndex = 57
        Me._lblIsCantilever_5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._lblIsCantilever_5.Visible = False
        '
        '_lblIsCantilever_4
        '
        Me._lblIsCantilever_4.BackColor = System.Drawing.Color.Transparent
        Me._lblIsCantilever_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblIsCantilever_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblIsCantilever_4.ForeColor = System.Drawing.Color.Black
        Me._lblIsCantilever_4.Location = New System.Drawing.Point(364, 233)
        Me._lblIsCantilever_4.Name = "_lblIsCantilever_4"
        Me._lblIsCantilever_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblIsCantilever_4.Size = New System.Drawing.Size(50, 19)
        Me._lblIsCantilever_4.TabIndex = 56
        Me._lblIsCantilever_4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._lblIsCantilever_4.Visible = False
        '
        '_lblIsCantilever_3
        '
        Me._lblIsCantilever_3.BackColor = System.Drawing.Color.Transparent
        Me._lblIsCantilever_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblIsCantilever_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblIsCantilever_3.ForeColor = System.Drawing.Color.Black
        Me._lblIsCantilever_3.Location = New System.Drawing.Point(316, 233)
        Me._lblIsCantilever_3.Name = "_lblIsCantilever_3"
        Me._lblIsCantilever_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblIsCantilever_3.Size = New System.Drawing.Size(49, 19)
        Me._lblIsCantilever_3.TabIndex = 55
        Me._lblIsCantilever_3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._lblIsCantilever_3.Visible = False
        '
        '_lblIsCantilever_2
        '
        Me._lblIsCantilever_2.BackColor = System.Drawing.Color.Transparent
        Me._lblIsCantilever_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblIsCantilever_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblIsCantilever_2.ForeColor = System.Drawing.Color.Black
        Me._lblIsCantilever_2.Location = New System.Drawing.Point(268, 233)
        Me._lblIsCantilever_2.Name = "_lblIsCantilever_2"
        Me._lblIsCantilever_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblIsCantilever_2.Size = New System.Drawing.Size(49, 19)
        Me._lblIsCantilever_2.TabIndex = 54
        Me._lblIsCantilever_2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._lblIsCantilever_2.Visible = False
        '
        '_lblIsCantilever_1
        '
        Me._lblIsCantilever_1.BackColor = System.Drawing.Color.Transparent
        Me._lblIsCantilever_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblIsCantilever_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblIsCantilever_1.ForeColor = System.Drawing.Color.Black
        Me._lblIsCantilever_1.Location = New System.Drawing.Point(220, 233)
        Me._lblIsCantilever_1.Name = "_lblIsCantilever_1"
        Me._lblIsCantilever_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblIsCantilever_1.Size = New System.Drawing.Size(49, 19)
        Me._lblIsCantilever_1.TabIndex = 53
        Me._lblIsCantilever_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._lblIsCantilever_1.Visible = False
        '
        'lblCantilever
        '
        Me.lblCantilever.BackColor = System.Drawing.Color.Transparent
        Me.lblCantilever.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCantilever.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCantilever.ForeColor = System.Drawing.Color.Black
        Me.lblCantilever.Location = New System.Drawing.Point(12, 233)
        Me.lblCantilever.Name = "lblCantilever"
        Me.lblCantilever.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCantilever.Size = New System.Drawing.Size(209, 19)
        Me.lblCantilever.TabIndex = 113
        Me.lblCantilever.Visible = False
        '
        'lblMaxSpans
        '
        Me.lblMaxSpans.BackColor = System.Drawing.Color.Transparent
        Me.lblMaxSpans.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMaxSpans.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMaxSpans.Location = New System.Drawing.Point(129, 148)
        Me.lblMaxSpans.Name = "lblMaxSpans"
        Me.lblMaxSpans.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMaxSpans.Size = New System.Drawing.Size(49, 16)
        Me.lblMaxSpans.TabIndex = 110
        Me.lblMaxSpans.Text = "Max 10"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolFile, Me.toolSep1, Me.ToolPrint, Me.ToolSep2, Me.ToolHelp})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(803, 25)
        Me.ToolStrip1.TabIndex = 159
        Me.ToolStrip1.Text = "ToolStrip2"
        '
        'ToolFile
        '
        Me.ToolFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolNew1, Me.ToolOpen1, Me.ToolSave1, Me.ToolSaveAs1, Me.ToolExit})
        Me.ToolFile.Image = My.Resources.Resources.[new]
        Me.ToolFile.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolFile.Name = "ToolFile"
        Me.ToolFile.Size = New System.Drawing.Size(54, 22)
        Me.ToolFile.Text = "File"
        '
        'ToolNew1
        '
        Me.ToolNew1.Name = "ToolNew1"
        Me.ToolNew1.Size = New System.Drawing.Size(114, 22)
        Me.ToolNew1.Text = "New"
        '
        'ToolOpen1
        '
        Me.ToolOpen1.Name = "ToolOpen1"
        Me.ToolOpen1.Size = New System.Drawing.Size(114, 22)
        Me.ToolOpen1.Text = "Open"
        '
        'ToolSave1
        '
        Me.ToolSave1.Name = "ToolSave1"
        Me.ToolSave1.Size = New System.Drawing.Size(114, 22)
        Me.ToolSave1.Text = "Save"
        '
        'ToolSaveAs1
        '
        Me.ToolSaveAs1.Name = "ToolSaveAs1"
        Me.ToolSaveAs1.Size = New System.Drawing.Size(114, 22)
        Me.ToolSaveAs1.Text = "Save As"
        '
        'ToolExit
        '
        Me.ToolExit.Name = "ToolExit"
        Me.ToolExit.Size = New System.Drawing.Size(114, 22)
        Me.ToolExit.Text = "Exit"
        '
        'toolSep1
        '
        Me.toolSep1.Name = "toolSep1"
        Me.toolSep1.Size = New System.Drawing.Size(6, 25)
        '
        'ToolPrint
        '
        Me.ToolPrint.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PrintToolStripMenuItem, Me.PrintInputDataAsReportToolStripMenuItem})
        Me.ToolPrint.Image = My.Resources.Resources.print
        Me.ToolPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolPrint.Name = "ToolPrint"
        Me.ToolPrint.Size = New System.Drawing.Size(61, 22)
        Me.ToolPrint.Text = "Print"
        '
        'PrintToolStripMenuItem
        '
        Me.PrintToolStripMenuItem.Name = "PrintToolStripMenuItem"
        Me.PrintToolStripMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.PrintToolStripMenuItem.Text = "Print Form"
        '
        'PrintInputDataAsReportToolStripMenuItem
        '
        Me.PrintInputDataAsReportToolStripMenuItem.Name = "PrintInputDataAsReportToolStripMenuItem"
        Me.PrintInputDataAsReportToolStripMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.PrintInputDataAsReportToolStripMenuItem.Text = "Input Data as Report"
        '
        'ToolSep2
        '
        Me.ToolSep2.Name = "ToolSep2"
        Me.ToolSep2.Size = New System.Drawing.Size(6, 25)
        '
        'ToolHelp
        '
        Me.ToolHelp.Image = My.Resources.Resources.Questionmark
        Me.ToolHelp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolHelp.Name = "ToolHelp"
        Me.ToolHelp.Size = New System.Drawing.Size(52, 22)
        Me.ToolHelp.Text = "Help"
        Me.ToolHelp.ToolTipText = "Help screen"
        '
        'SavingProjectsFont
        '
        Me.SavingProjectsFont.Color = System.Drawing.SystemColors.ControlText
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.statusLabel})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 634)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(803, 22)
        Me.StatusStrip1.TabIndex = 161
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'statusLabel
        '
        Me.statusLabel.BackColor = System.Drawing.Color.Transparent
        Me.statusLabel.Name = "statusLabel"
        Me.statusLabel.Size = New System.Drawing.Size(70, 17)
        Me.statusLabel.Text = "Information"
        '
        'PrintInputForms
        '
        Me.PrintInputForms.DocumentName = "document"
        Me.PrintInputForms.Form = Me
        Me.PrintInputForms.PrintAction = System.Drawing.Printing.PrintAction.PrintToPrinter
        Me.PrintInputForms.PrinterSettings = CType(resources.GetObject("PrintInputForms.PrinterSettings"), System.Drawing.Printing.PrinterSettings)
        Me.PrintInputForms.PrintFileName = Nothing
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(747, 186)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(55, 45)
        Me.Button1.TabIndex = 162
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'lblSave
        '
        Me.lblSave.AutoSize = True
        Me.lblSave.BackColor = System.Drawing.Color.Blue
        Me.lblSave.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSave.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSave.ForeColor = System.Drawing.Color.Yellow
        Me.lblSave.Location = New System.Drawing.Point(280, 271)
        Me.lblSave.Name = "lblSave"
        Me.lblSave.Size = New System.Drawing.Size(301, 21)
        Me.lblSave.TabIndex = 163
        Me.lblSave.Text = "Please wait while project is saved ........"
        Me.lblSave.Visible = False
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(-500, 308)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(58, 25)
        Me.Button2.TabIndex = 164
        Me.Button2.Text = "Button2"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Location = New System.Drawing.Point(12, 60)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.lblFrameType)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.FrameTypeCombo)
        Me.SplitContainer1.Panel2MinSize = 60
        Me.SplitContainer1.Size = New System.Drawing.Size(185, 24)
        Me.SplitContainer1.SplitterDistance = 104
        Me.SplitContainer1.TabIndex = 167
        '
        'PictLogo
        '
        Me.PictLogo.BackColor = System.Drawing.Color.White
        Me.PictLogo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictLogo.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictLogo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PictLogo.Location = New System.Drawing.Point(700, 29)
        Me.PictLogo.Name = "PictLogo"
        Me.PictLogo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PictLogo.Size = New System.Drawing.Size(95, 33)
        Me.PictLogo.TabIndex = 141
        Me.PictLogo.TabStop = False
        '
        'Picture2
        '
        Me.Picture2.BackColor = System.Drawing.SystemColors.Control
        Me.Picture2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Picture2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture2.Location = New System.Drawing.Point(588, 42)
        Me.Picture2.Name = "Picture2"
        Me.Picture2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture2.Size = New System.Drawing.Size(91, 26)
        Me.Picture2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Picture2.TabIndex = 147
        Me.Picture2.TabStop = False
        Me.Picture2.Visible = False
        '
        'lblStandard
        '
        Me.lblStandard.AutoSize = True
        Me.lblStandard.Location = New System.Drawing.Point(379, 38)
        Me.lblStandard.Name = "lblStandard"
        Me.lblStandard.Size = New System.Drawing.Size(202, 14)
        Me.lblStandard.TabIndex = 174
        Me.lblStandard.Text = "Concrete design based on AS3600:2009" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'SpanInformation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(803, 656)
        Me.Controls.Add(Me.lblStandard)
        Me.Controls.Add(Me.cmdDrawInput)
        Me.Controls.Add(Me.cmbRibAttachment)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.lblRibAttach)
        Me.Controls.Add(Me.cmbFRR)
        Me.Controls.Add(Me.CompositeInput)
        Me.Controls.Add(Me.FmwkInput)
        Me.Controls.Add(Me.lblFRR)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.cmbDeckThickness)
        Me.Controls.Add(Me.lblSave)
        Me.Controls.Add(Me.lblCHPThickness)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.FrmCoating)
        Me.Controls.Add(Me.cmdPrintForm)
        Me.Controls.Add(Me.cmdCapture)
        Me.Controls.Add(Me._txtBandBeamDepth_11)
        Me.Controls.Add(Me._txtBandBeamDepth_10)
        Me.Controls.Add(Me._txtBandBeamDepth_9)
        Me.Controls.Add(Me._txtBandBeamDepth_8)
        Me.Controls.Add(Me._txtBandBeamDepth_7)
        Me.Controls.Add(Me._txtBandBeamDepth_6)
        Me.Controls.Add(Me._txtBandBeamDepth_5)
        Me.Controls.Add(Me._txtBandBeamDepth_4)
        Me.Controls.Add(Me._txtBandBeamDepth_3)
        Me.Controls.Add(Me._txtBandBeamDepth_2)
        Me.Controls.Add(Me._txtBandBeamDepth_1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.PictLogo)
        Me.Controls.Add(Me._txtRHSDeckEnd_10)
        Me.Controls.Add(Me._txtSupportWidth_11)
        Me.Controls.Add(Me._txtRHSDeckEnd_9)
        Me.Controls.Add(Me._txtRHSDeckEnd_8)
        Me.Controls.Add(Me._txtRHSDeckEnd_7)
        Me.Controls.Add(Me._txtRHSDeckEnd_6)
        Me.Controls.Add(Me._txtRHSDeckEnd_5)
        Me.Controls.Add(Me._txtRHSDeckEnd_4)
        Me.Controls.Add(Me._txtRHSDeckEnd_3)
        Me.Controls.Add(Me._txtRHSDeckEnd_2)
        Me.Controls.Add(Me._txtRHSDeckEnd_1)
        Me.Controls.Add(Me._txtRHSDeckEnd_0)
        Me.Controls.Add(Me.txtProjectName)
        Me.Controls.Add(Me._txtRHSDeckOverhang_10)
        Me.Controls.Add(Me._txtRHSDeckOverhang_9)
        Me.Controls.Add(Me._txtRHSDeckOverhang_8)
        Me.Controls.Add(Me._txtRHSDeckOverhang_7)
        Me.Controls.Add(Me._txtRHSDeckOverhang_6)
        Me.Controls.Add(Me._txtRHSDeckOverhang_5)
        Me.Controls.Add(Me._txtRHSDeckOverhang_4)
        Me.Controls.Add(Me._txtRHSDeckOverhang_3)
        Me.Controls.Add(Me._txtRHSDeckOverhang_2)
        Me.Controls.Add(Me._txtRHSDeckOverhang_1)
        Me.Controls.Add(Me._txtLHSDeckOverhang_10)
        Me.Controls.Add(Me._txtLHSDeckOverhang_9)
        Me.Controls.Add(Me._txtLHSDeckOverhang_8)
        Me.Controls.Add(Me._txtLHSDeckOverhang_7)
        Me.Controls.Add(Me._txtLHSDeckOverhang_6)
        Me.Controls.Add(Me._txtLHSDeckOverhang_5)
        Me.Controls.Add(Me._txtLHSDeckOverhang_4)
        Me.Controls.Add(Me._txtLHSDeckOverhang_3)
        Me.Controls.Add(Me._txtLHSDeckOverhang_2)
        Me.Controls.Add(Me._txtLHSDeckOverhang_1)
        Me.Controls.Add(Me._txtSupportWidth_10)
        Me.Controls.Add(Me._txtSupportWidth_9)
        Me.Controls.Add(Me._txtSupportWidth_8)
        Me.Controls.Add(Me._txtSupportWidth_7)
        Me.Controls.Add(Me._txtSupportWidth_6)
        Me.Controls.Add(Me._txtSupportWidth_5)
        Me.Controls.Add(Me._txtSupportWidth_4)
        Me.Controls.Add(Me._txtSupportWidth_3)
        Me.Controls.Add(Me._txtSupportWidth_2)
        Me.Controls.Add(Me._txtSupportWidth_1)
        Me.Controls.Add(Me._txtSlabDepth_10)
        Me.Controls.Add(Me._txtSlabDepth_9)
        Me.Controls.Add(Me._txtSlabDepth_8)
        Me.Controls.Add(Me._txtSlabDepth_7)
        Me.Controls.Add(Me._txtSlabDepth_6)
        Me.Controls.Add(Me._txtSlabDepth_5)
        Me.Controls.Add(Me._txtSlabDepth_4)
        Me.Controls.Add(Me._txtSlabDepth_3)
        Me.Controls.Add(Me._txtSlabDepth_2)
        Me.Controls.Add(Me._txtSlabDepth_1)
        Me.Controls.Add(Me._txtSpanLength_10)
        Me.Controls.Add(Me._txtSpanLength_9)
        Me.Controls.Add(Me._txtSpanLength_8)
        Me.Controls.Add(Me._txtSpanLength_7)
        Me.Controls.Add(Me._txtSpanLength_6)
        Me.Controls.Add(Me._txtSpanLength_5)
        Me.Controls.Add(Me._txtSpanLength_4)
        Me.Controls.Add(Me._txtSpanLength_3)
        Me.Controls.Add(Me._txtSpanLength_2)
        Me.Controls.Add(Me._txtSpanLength_1)
        Me.Controls.Add(Me.txtNoofSpans)
        Me.Controls.Add(Me.Picture2)
        Me.Controls.Add(Me.lblBandBeamDepth)
        Me.Controls.Add(Me._LblSpanNo_10)
        Me.Controls.Add(Me._lblSupportNo_11)
        Me.Controls.Add(Me._lblSupportNo_10)
        Me.Controls.Add(Me._lblSupportNo_9)
        Me.Controls.Add(Me._lblSupportNo_8)
        Me.Controls.Add(Me._lblSupportNo_7)
        Me.Controls.Add(Me._lblSupportNo_6)
        Me.Controls.Add(Me._lblSupportNo_5)
        Me.Controls.Add(Me._lblSupportNo_4)
        Me.Controls.Add(Me._lblSupportNo_3)
        Me.Controls.Add(Me._lblSupportNo_2)
        Me.Controls.Add(Me._lblSupportNo_1)
        Me.Controls.Add(Me._LblSpanNo_9)
        Me.Controls.Add(Me._LblSpanNo_8)
        Me.Controls.Add(Me._LblSpanNo_7)
        Me.Controls.Add(Me._LblSpanNo_6)
        Me.Controls.Add(Me._LblSpanNo_5)
        Me.Controls.Add(Me._LblSpanNo_4)
        Me.Controls.Add(Me._LblSpanNo_3)
        Me.Controls.Add(Me._LblSpanNo_2)
        Me.Controls.Add(Me._LblSpanNo_1)
        Me.Controls.Add(Me.labelSpanNumber)
        Me.Controls.Add(Me.lblDeckTerminate)
        Me.Controls.Add(Me.lblSupNo)
        Me.Controls.Add(Me.lblProjectName)
        Me.Controls.Add(Me.lblRHSDeckOverhang)
        Me.Controls.Add(Me.lblOverhang)
        Me.Controls.Add(Me.lblDeckEnd)
        Me.Controls.Add(Me._lblIsCantilever_10)
        Me.Controls.Add(Me._lblIsCantilever_9)
        Me.Controls.Add(Me._lblIsCantilever_8)
        Me.Controls.Add(Me._lblIsCantilever_7)
        Me.Controls.Add(Me._lblIsCantilever_6)
        Me.Controls.Add(Me._lblIsCantilever_5)
        Me.Controls.Add(Me._lblIsCantilever_4)
        Me.Controls.Add(Me._lblIsCantilever_3)
        Me.Controls.Add(Me._lblIsCantilever_2)
        Me.Controls.Add(Me._lblIsCantilever_1)
        Me.Controls.Add(Me.lblCantilever)
        Me.Controls.Add(Me.lblSupportWidth)
        Me.Controls.Add(Me.lblSlabDep)
        Me.Controls.Add(Me.lblMaxSpans)
        Me.Controls.Add(Me.lblSpan)
        Me.Controls.Add(Me.lblNoofSpans)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(5, 28)
        Me.Name = "SpanInformation"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = "General and Span Information"
        Me.Text = "Obsatra JalroLia design project - General and span information"
        Me.FrmCoating.ResumeLayout(False)
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.PictLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
