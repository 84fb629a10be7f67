Partial Class ReoInput
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me._txtPosReoDuctility_10 = New System.Windows.Forms.TextBox
        Me._txtPosReoDuctility_9 = New System.Windows.Forms.TextBox
        Me._txtPosReoDuctility_8 = New System.Windows.Forms.TextBox
        Me._txtPosReoDuctility_7 = New System.Windows.Forms.TextBox
        Me._txtPosReoDuctility_6 = New System.Windows.Forms.TextBox
        Me._txtPosReoDuctility_5 = New System.Windows.Forms.TextBox
        Me._txtPosReoDuctility_4 = New System.Windows.Forms.TextBox
        Me._txtPosReoDuctility_3 = New System.Windows.Forms.TextBox
        Me._txtPosReoDuctility_2 = New System.Windows.Forms.TextBox
        Me._txtPosReoDuctility_1 = New System.Windows.Forms.TextBox
        Me._txtNegReoEffLHS_10 = New System.Windows.Forms.TextBox
        Me._txtNegReoEffLHS_9 = New System.Windows.Forms.TextBox
        Me._txtNegReoEffLHS_8 = New System.Windows.Forms.TextBox
        Me._txtNegReoEffLHS_7 = New System.Windows.Forms.TextBox
        Me._txtNegReoEffLHS_6 = New System.Windows.Forms.TextBox
        Me._txtNegReoEffLHS_5 = New System.Windows.Forms.TextBox
        Me._txtNegReoEffLHS_4 = New System.Windows.Forms.TextBox
        Me._txtNegReoEffLHS_3 = New System.Windows.Forms.TextBox
        Me._txtNegReoEffLHS_2 = New System.Windows.Forms.TextBox
        Me.lblPosReoLHSDist = New System.Windows.Forms.TextBox
        Me.lblNegReoEffLHS = New System.Windows.Forms.TextBox
        Me._txtNegReoCentre_10 = New System.Windows.Forms.TextBox
        Me._txtNegReoCentre_9 = New System.Windows.Forms.TextBox
        Me._txtNegReoCentre_8 = New System.Windows.Forms.TextBox
        Me._txtNegReoCentre_7 = New System.Windows.Forms.TextBox
        Me._txtNegReoCentre_6 = New System.Windows.Forms.TextBox
        Me._txtNegReoCentre_5 = New System.Windows.Forms.TextBox
        Me._txtNegReoCentre_4 = New System.Windows.Forms.TextBox
        Me._txtNegReoCentre_3 = New System.Windows.Forms.TextBox
        Me._txtNegReoCentre_2 = New System.Windows.Forms.TextBox
        Me._txtDuctilityClass_10 = New System.Windows.Forms.TextBox
        Me._txtDuctilityClass_9 = New System.Windows.Forms.TextBox
        Me._txtDuctilityClass_8 = New System.Windows.Forms.TextBox
        Me._txtDuctilityClass_7 = New System.Windows.Forms.TextBox
        Me._txtDuctilityClass_6 = New System.Windows.Forms.TextBox
        Me._txtDuctilityClass_5 = New System.Windows.Forms.TextBox
        Me._txtDuctilityClass_4 = New System.Windows.Forms.TextBox
        Me._txtDuctilityClass_3 = New System.Windows.Forms.TextBox
        Me._txtDuctilityClass_2 = New System.Windows.Forms.TextBox
        Me._txtPosReoEffRHS_10 = New System.Windows.Forms.TextBox
        Me._txtPosReoEffLHS_10 = New System.Windows.Forms.TextBox
        Me._txtPosReoEffRHS_9 = New System.Windows.Forms.TextBox
        Me._txtPosReoEffLHS_9 = New System.Windows.Forms.TextBox
        Me._txtPosReoEffRHS_8 = New System.Windows.Forms.TextBox
        Me._txtPosReoEffLHS_8 = New System.Windows.Forms.TextBox
        Me._txtPosReoEffRHS_7 = New System.Windows.Forms.TextBox
        Me._txtPosReoEffLHS_7 = New System.Windows.Forms.TextBox
        Me._txtPosReoEffRHS_6 = New System.Windows.Forms.TextBox
        Me._txtPosReoEffLHS_6 = New System.Windows.Forms.TextBox
        Me._txtPosReoEffRHS_5 = New System.Windows.Forms.TextBox
        Me._txtPosReoEffLHS_5 = New System.Windows.Forms.TextBox
        Me._txtPosReoEffRHS_4 = New System.Windows.Forms.TextBox
        Me._txtPosReoEffLHS_4 = New System.Windows.Forms.TextBox
        Me._txtPosReoEffRHS_3 = New System.Windows.Forms.TextBox
        Me._txtPosReoEffLHS_3 = New System.Windows.Forms.TextBox
        Me._txtPosReoEffRHS_2 = New System.Windows.Forms.TextBox
        Me._txtPosReoEffLHS_2 = New System.Windows.Forms.TextBox
        Me._txtPosReoEffRHS_1 = New System.Windows.Forms.TextBox
        Me._txtPosReoEffLHS_1 = New System.Windows.Forms.TextBox
        Me._txtPosReoEffDepth_10 = New System.Windows.Forms.TextBox
        Me._txtPosReoEffDepth_9 = New System.Windows.Forms.TextBox
        Me._txtPosReoEffDepth_8 = New System.Windows.Forms.TextBox
        Me._txtPosReoEffDepth_7 = New System.Windows.Forms.TextBox
        Me._txtPosReoEffDepth_6 = New System.Windows.Forms.TextBox
        Me._txtPosReoEffDepth_5 = New System.Windows.Forms.TextBox
        Me._txtPosReoEffDepth_4 = New System.Windows.Forms.TextBox
        Me._txtPosReoEffDepth_3 = New System.Windows.Forms.TextBox
        Me._txtPosReoEffDepth_2 = New System.Windows.Forms.TextBox
        Me._txtPosReoEffDepth_1 = New System.Windows.Forms.TextBox
        Me._txtPosReoStrength_10 = New System.Windows.Forms.TextBox
        Me._txtPosReoStrength_9 = New System.Windows.Forms.TextBox
        Me._txtPosReoStrength_8 = New System.Windows.Forms.TextBox
        Me._txtPosReoStrength_7 = New System.Windows.Forms.TextBox
        Me._txtPosReoStrength_6 = New System.Windows.Forms.TextBox
        Me._txtPosReoStrength_5 = New System.Windows.Forms.TextBox
        Me._txtPosReoStrength_4 = New System.Windows.Forms.TextBox
        Me._txtPosReoStrength_3 = New System.Windows.Forms.TextBox
        Me._txtPosReoStrength_2 = New System.Windows.Forms.TextBox
        Me._txtPosReoStrength_1 = New System.Windows.Forms.TextBox
        Me._txtPosReoArea_10 = New System.Windows.Forms.TextBox
        Me._txtPosReoArea_9 = New System.Windows.Forms.TextBox
        Me._txtPosReoArea_8 = New System.Windows.Forms.TextBox
        Me._txtPosReoArea_7 = New System.Windows.Forms.TextBox
        Me._txtPosReoArea_6 = New System.Windows.Forms.TextBox
        Me._txtPosReoArea_5 = New System.Windows.Forms.TextBox
        Me._txtPosReoArea_4 = New System.Windows.Forms.TextBox
        Me._txtPosReoArea_3 = New System.Windows.Forms.TextBox
        Me._txtPosReoArea_2 = New System.Windows.Forms.TextBox
        Me._txtPosReoArea_1 = New System.Windows.Forms.TextBox
        Me._txtFERStrength_10 = New System.Windows.Forms.TextBox
        Me._txtFERStrength_9 = New System.Windows.Forms.TextBox
        Me._txtFERStrength_8 = New System.Windows.Forms.TextBox
        Me._txtFERStrength_7 = New System.Windows.Forms.TextBox
        Me._txtFERStrength_6 = New System.Windows.Forms.TextBox
        Me._txtFERStrength_5 = New System.Windows.Forms.TextBox
        Me._txtFERStrength_4 = New System.Windows.Forms.TextBox
        Me._txtFERStrength_3 = New System.Windows.Forms.TextBox
        Me._txtFERStrength_2 = New System.Windows.Forms.TextBox
        Me._txtFERStrength_1 = New System.Windows.Forms.TextBox
        Me._txtFERArea_10 = New System.Windows.Forms.TextBox
        Me._txtFERArea_9 = New System.Windows.Forms.TextBox
        Me._txtFERArea_8 = New System.Windows.Forms.TextBox
        Me._txtFERArea_7 = New System.Windows.Forms.TextBox
        Me._txtFERArea_6 = New System.Windows.Forms.TextBox
        Me._txtFERArea_5 = New System.Windows.Forms.TextBox
        Me._txtFERArea_4 = New System.Windows.Forms.TextBox
        Me._txtFERArea_3 = New System.Windows.Forms.TextBox
        Me._txtFERArea_2 = New System.Windows.Forms.TextBox
        Me._txtFERArea_1 = New System.Windows.Forms.TextBox
        Me._txtNegReoEffRHS_10 = New System.Windows.Forms.TextBox
        Me._txtNegReoEffRHS_9 = New System.Windows.Forms.TextBox
        Me._txtNegReoEffRHS_8 = New System.Windows.Forms.TextBox
        Me._txtNegReoEffRHS_7 = New System.Windows.Forms.TextBox
        Me._txtNegReoEffRHS_6 = New System.Windows.Forms.TextBox
        Me._txtNegReoEffRHS_5 = New System.Windows.Forms.TextBox
        Me._txtNegReoEffRHS_4 = New System.Windows.Forms.TextBox
        Me._txtNegReoEffRHS_3 = New System.Windows.Forms.TextBox
        Me._txtNegReoEffRHS_2 = New System.Windows.Forms.TextBox
        Me._txtNegReoStrength_10 = New System.Windows.Forms.TextBox
        Me._txtNegReoStrength_9 = New System.Windows.Forms.TextBox
        Me._txtNegReoStrength_8 = New System.Windows.Forms.TextBox
        Me._txtNegReoStrength_7 = New System.Windows.Forms.TextBox
        Me._txtNegReoStrength_6 = New System.Windows.Forms.TextBox
        Me._txtNegReoStrength_5 = New System.Windows.Forms.TextBox
        Me._txtNegReoStrength_4 = New System.Windows.Forms.TextBox
        Me._txtNegReoStrength_3 = New System.Windows.Forms.TextBox
        Me._txtNegReoStrength_2 = New System.Windows.Forms.TextBox
        Me._txtNegReoArea_10 = New System.Windows.Forms.TextBox
        Me._txtNegReoArea_9 = New System.Windows.Forms.TextBox
        Me._txtNegReoArea_8 = New System.Windows.Forms.TextBox
        Me._txtNegReoArea_7 = New System.Windows.Forms.TextBox
        Me._txtNegReoArea_6 = New System.Windows.Forms.TextBox
        Me._txtNegReoArea_5 = New System.Windows.Forms.TextBox
        Me._txtNegReoArea_4 = New System.Windows.Forms.TextBox
        Me._txtNegReoArea_3 = New System.Windows.Forms.TextBox
        Me._txtNegReoArea_2 = New System.Windows.Forms.TextBox
        Me.lblPosReoDuctility = New System.Windows.Forms.Label
        Me.lblNegReoEffRHS = New System.Windows.Forms.Label
        Me.lblCentreNegReo = New System.Windows.Forms.Label
        Me.lblDuctilityClass = New System.Windows.Forms.Label
        Me.lblPosReoRHSDist = New System.Windows.Forms.Label
        Me.lblPosReoEffDepth = New System.Windows.Forms.Label
        Me.lblPosReoStrength = New System.Windows.Forms.Label
        Me.lblPosReoArea = New System.Windows.Forms.Label
        Me.lblStrengthFER = New System.Windows.Forms.Label
        Me.lblAreaFER = New System.Windows.Forms.Label
        Me.lblStrengthNegReo = New System.Windows.Forms.Label
        Me.lblAreaNegReo = New System.Windows.Forms.Label
        Me.lblTopDefReoArea = New System.Windows.Forms.Label
        Me.lblTopDefReoCentre = New System.Windows.Forms.Label
        Me._txtTopDefReoArea_1 = New System.Windows.Forms.TextBox
        Me._txtTopDefReoCentre_1 = New System.Windows.Forms.TextBox
        Me._txtTopDefReoArea_2 = New System.Windows.Forms.TextBox
        Me._txtTopDefReoArea_3 = New System.Windows.Forms.TextBox
        Me._txtTopDefReoArea_4 = New System.Windows.Forms.TextBox
        Me._txtTopDefReoArea_5 = New System.Windows.Forms.TextBox
        Me._txtTopDefReoArea_6 = New System.Windows.Forms.TextBox
        Me._txtTopDefReoArea_7 = New System.Windows.Forms.TextBox
        Me._txtTopDefReoArea_8 = New System.Windows.Forms.TextBox
        Me._txtTopDefReoArea_9 = New System.Windows.Forms.TextBox
        Me._txtTopDefReoArea_10 = New System.Windows.Forms.TextBox
        Me._txtTopDefReoCentre_2 = New System.Windows.Forms.TextBox
        Me._txtTopDefReoCentre_3 = New System.Windows.Forms.TextBox
        Me._txtTopDefReoCentre_4 = New System.Windows.Forms.TextBox
        Me._txtTopDefReoCentre_5 = New System.Windows.Forms.TextBox
        Me._txtTopDefReoCentre_6 = New System.Windows.Forms.TextBox
        Me._txtTopDefReoCentre_7 = New System.Windows.Forms.TextBox
        Me._txtTopDefReoCentre_8 = New System.Windows.Forms.TextBox
        Me._txtTopDefReoCentre_9 = New System.Windows.Forms.TextBox
        Me._txtTopDefReoCentre_10 = New System.Windows.Forms.TextBox
        Me.BackToComposite = New System.Windows.Forms.Button
        Me.Picture1 = New System.Windows.Forms.PictureBox
        Me.cmdCapture = New System.Windows.Forms.Button
        Me.cmdPrintForm = New System.Windows.Forms.Button
        Me.PictLogo = New System.Windows.Forms.PictureBox
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.txtInputInfo = New System.Windows.Forms.TextBox
        Me._lblSpanNo_30 = New System.Windows.Forms.Label
        Me._lblSpanNo_29 = New System.Windows.Forms.Label
        Me._lblSpanNo_28 = New System.Windows.Forms.Label
        Me._lblSpanNo_27 = New System.Windows.Forms.Label
        Me._lblSpanNo_26 = New System.Windows.Forms.Label
        Me._lblSpanNo_25 = New System.Windows.Forms.Label
        Me._lblSpanNo_24 = New System.Windows.Forms.Label
        Me._lblSpanNo_23 = New System.Windows.Forms.Label
        Me._lblSpanNo_22 = New System.Windows.Forms.Label
        Me._lblSpanNo_21 = New System.Windows.Forms.Label
        Me.lblSpanNoPosReo = New System.Windows.Forms.Label
        Me._lblSpanNo_20 = New System.Windows.Forms.Label
        Me._lblSpanNo_19 = New System.Windows.Forms.Label
        Me._lblSpanNo_18 = New System.Windows.Forms.Label
        Me._lblSpanNo_17 = New System.Windows.Forms.Label
        Me._lblSpanNo_16 = New System.Windows.Forms.Label
        Me._lblSpanNo_15 = New System.Windows.Forms.Label
        Me._lblSpanNo_14 = New System.Windows.Forms.Label
        Me._lblSpanNo_13 = New System.Windows.Forms.Label
        Me._lblSpanNo_12 = New System.Windows.Forms.Label
        Me._lblSpanNo_11 = New System.Windows.Forms.Label
        Me.lblSpanNoFER = New System.Windows.Forms.Label
        Me._lblSupportNo_10 = New System.Windows.Forms.Label
        Me._lblSupportNo_9 = New System.Windows.Forms.Label
        Me._lblSupportNo_8 = New System.Windows.Forms.Label
        Me._lblSupportNo_7 = New System.Windows.Forms.Label
        Me._lblSupportNo_6 = New System.Windows.Forms.Label
        Me._lblSupportNo_5 = New System.Windows.Forms.Label
        Me._lblSupportNo_4 = New System.Windows.Forms.Label
        Me._lblSupportNo_3 = New System.Windows.Forms.Label
        Me._lblSupportNo_2 = New System.Windows.Forms.Label
        Me.lblSupNo = New System.Windows.Forms.Label
        Me._lblSpanNo_10 = New System.Windows.Forms.Label
        Me._lblSpanNo_9 = New System.Windows.Forms.Label
        Me._lblSpanNo_8 = New System.Windows.Forms.Label
        Me._lblSpanNo_7 = New System.Windows.Forms.Label
        Me._lblSpanNo_6 = New System.Windows.Forms.Label
        Me._lblSpanNo_5 = New System.Windows.Forms.Label
        Me._lblSpanNo_4 = New System.Windows.Forms.Label
        Me._lblSpanNo_3 = New System.Windows.Forms.Label
        Me._lblSpanNo_2 = New System.Windows.Forms.Label
        Me._lblSpanNo_1 = New System.Windows.Forms.Label
        Me.lblSpanNumber = New System.Windows.Forms.Label
        Me.lblProjectName = New System.Windows.Forms.Label
        Me._lblSlabDepth_10 = New System.Windows.Forms.Label
        Me._lblSlabDepth_9 = New System.Windows.Forms.Label
        Me._lblSlabDepth_8 = New System.Windows.Forms.Label
        Me._lblSlabDepth_7 = New System.Windows.Forms.Label
        Me._lblSlabDepth_6 = New System.Windows.Forms.Label
        Me._lblSlabDepth_5 = New System.Windows.Forms.Label
        Me._lblSlabDepth_4 = New System.Windows.Forms.Label
        Me._lblSlabDepth_3 = New System.Windows.Forms.Label
        Me._lblSlabDepth_2 = New System.Windows.Forms.Label
        Me._lblSpanLength_10 = New System.Windows.Forms.Label
        Me._lblSpanLength_9 = New System.Windows.Forms.Label
        Me._lblSpanLength_8 = New System.Windows.Forms.Label
        Me._lblSpanLength_7 = New System.Windows.Forms.Label
        Me._lblSpanLength_6 = New System.Windows.Forms.Label
        Me._lblSpanLength_5 = New System.Windows.Forms.Label
        Me._lblSpanLength_4 = New System.Windows.Forms.Label
        Me._lblSpanLength_3 = New System.Windows.Forms.Label
        Me._lblSpanLength_2 = New System.Windows.Forms.Label
        Me._lblSlabDepth_1 = New System.Windows.Forms.Label
        Me._lblSpanLength_1 = New System.Windows.Forms.Label
        Me._lblSlabDepth_0 = New System.Windows.Forms.Label
        Me._lblSpanLength_0 = New System.Windows.Forms.Label
        Me.lblPosReo = New System.Windows.Forms.Label
        Me.lblFireReo = New System.Windows.Forms.Label
        Me.lblNegReo = New System.Windows.Forms.Label
        Me.lblProject = New System.Windows.Forms.Label
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.toolPrint = New System.Windows.Forms.ToolStripButton
        Me.PicReoNegLHS = New System.Windows.Forms.Panel
        Me.PicReoPosLHS = New System.Windows.Forms.Panel
        Me.PicReoNegRHS = New System.Windows.Forms.Panel
        Me.PicReoPosRHS = New System.Windows.Forms.Panel
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.StatusLabelReoInp = New System.Windows.Forms.ToolStripStatusLabel
        Me.lblDefControlTopReo = New System.Windows.Forms.Label
        Me.lblSpanNo4 = New System.Windows.Forms.Label
        Me._lblSpanNo_31 = New System.Windows.Forms.Label
        Me._lblSpanNo_40 = New System.Windows.Forms.Label
        Me._lblSpanNo_39 = New System.Windows.Forms.Label
        Me._lblSpanNo_38 = New System.Windows.Forms.Label
        Me._lblSpanNo_37 = New System.Windows.Forms.Label
        Me._lblSpanNo_36 = New System.Windows.Forms.Label
        Me._lblSpanNo_35 = New System.Windows.Forms.Label
        Me._lblSpanNo_34 = New System.Windows.Forms.Label
        Me._lblSpanNo_33 = New System.Windows.Forms.Label
        Me._lblSpanNo_32 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.Help = New System.Windows.Forms.ToolStripButton
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        '_txtPosReoDuctility_10
        '
        Me._txtPosReoDuctility_10.AcceptsReturn = True
        Me._txtPosReoDuctility_10.BackColor = System.Drawing.Color.DimGray
        Me._txtPosReoDuctility_10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosReoDuctility_10.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPosReoDuctility_10.ForeColor = System.Drawing.Color.White
        Me._txtPosReoDuctility_10.Location = New System.Drawing.Point(696, 540)
        Me._txtPosReoDuctility_10.MaxLength = 0
        Me._txtPosReoDuctility_10.Multiline = True
        Me._txtPosReoDuctility_10.Name = "_txtPosReoDuctility_10"
        Me._txtPosReoDuctility_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosReoDuctility_10.Size = New System.Drawing.Size(57, 18)
        Me._txtPosReoDuctility_10.TabIndex = 111
        Me._txtPosReoDuctility_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosReoDuctility_10, "Enter the yield strength of the reinforcement, e.g. 400MPa or 450MPa or 500MPa. If " & _
                "reinforcement not provided, leave blank.")
        Me._txtPosReoDuctility_10.Visible = False
        '
        '_txtPosReoDuctility_9
        '
        Me._txtPosReoDuctility_9.AcceptsReturn = True
        Me._txtPosReoDuctility_9.BackColor = System.Drawing.Color.DimGray
        Me._txtPosReoDuctility_9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosReoDuctility_9.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPosReoDuctility_9.ForeColor = System.Drawing.Color.White
        Me._txtPosReoDuctility_9.Location = New System.Drawing.Point(640, 540)
        Me._txtPosReoDuctility_9.MaxLength = 0
        Me._txtPosReoDuctility_9.Multiline = True
        Me._txtPosReoDuctility_9.Name = "_txtPosReoDuctility_9"
        Me._txtPosReoDuctility_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosReoDuctility_9.Size = New System.Drawing.Size(57, 18)
        Me._txtPosReoDuctility_9.TabIndex = 110
        Me._txtPosReoDuctility_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosReoDuctility_9, "Enter the yield strength of the reinforcement, e.g. 400MPa or 450MPa or 500MPa. If " & _
                "reinforcement not provided, leave blank.")
        Me._txtPosReoDuctility_9.Visible = False
        '
        '_txtPosReoDuctility_8
        '
        Me._txtPosReoDuctility_8.AcceptsReturn = True
        Me._txtPosReoDuctility_8.BackColor = System.Drawing.Color.DimGray
        Me._txtPosReoDuctility_8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosReoDuctility_8.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPosReoDuctility_8.ForeColor = System.Drawing.Color.White
        Me._txtPosReoDuctility_8.Location = New System.Drawing.Point(584, 540)
        Me._txtPosReoDuctility_8.MaxLength = 0
        Me._txtPosReoDuctility_8.Multiline = True
        Me._txtPosReoDuctility_8.Name = "_txtPosReoDuctility_8"
        Me._txtPosReoDuctility_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosReoDuctility_8.Size = New System.Drawing.Size(57, 18)
        Me._txtPosReoDuctility_8.TabIndex = 109
        Me._txtPosReoDuctility_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosReoDuctility_8, "Enter the yield strength of the reinforcement, e.g. 400MPa or 450MPa or 500MPa. If " & _
                "reinforcement not provided, leave blank.")
        Me._txtPosReoDuctility_8.Visible = False
        '
        '_txtPosReoDuctility_7
        '
        Me._txtPosReoDuctility_7.AcceptsReturn = True
        Me._txtPosReoDuctility_7.BackColor = System.Drawing.Color.DimGray
        Me._txtPosReoDuctility_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosReoDuctility_7.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPosReoDuctility_7.ForeColor = System.Drawing.Color.White
        Me._txtPosReoDuctility_7.Location = New System.Drawing.Point(528, 540)
        Me._txtPosReoDuctility_7.MaxLength = 0
        Me._txtPosReoDuctility_7.Multiline = True
        Me._txtPosReoDuctility_7.Name = "_txtPosReoDuctility_7"
        Me._txtPosReoDuctility_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosReoDuctility_7.Size = New System.Drawing.Size(57, 18)
        Me._txtPosReoDuctility_7.TabIndex = 108
        Me._txtPosReoDuctility_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosReoDuctility_7, "Enter the yield strength of the reinforcement, e.g. 400MPa or 450MPa or 500MPa. If " & _
                "reinforcement not provided, leave blank.")
        Me._txtPosReoDuctility_7.Visible = False
        '
        '_txtPosReoDuctility_6
        '
        Me._txtPosReoDuctility_6.AcceptsReturn = True
        Me._txtPosReoDuctility_6.BackColor = System.Drawing.Color.DimGray
        Me._txtPosReoDuctility_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosReoDuctility_6.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPosReoDuctility_6.ForeColor = System.Drawing.Color.White
        Me._txtPosReoDuctility_6.Location = New System.Drawing.Point(472, 540)
        Me._txtPosReoDuctility_6.MaxLength = 0
        Me._txtPosReoDuctility_6.Multiline = True
        Me._txtPosReoDuctility_6.Name = "_txtPosReoDuctility_6"
        Me._txtPosReoDuctility_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosReoDuctility_6.Size = New System.Drawing.Size(57, 18)
        Me._txtPosReoDuctility_6.TabIndex = 107
        Me._txtPosReoDuctility_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosReoDuctility_6, "Enter the yield strength of the reinforcement, e.g. 400MPa or 450MPa or 500MPa. If " & _
                "reinforcement not provided, leave blank.")
        Me._txtPosReoDuctility_6.Visible = False
        '
        '_txtPosReoDuctility_5
        '
        Me._txtPosReoDuctility_5.AcceptsReturn = True
        Me._txtPosReoDuctility_5.BackColor = System.Drawing.Color.DimGray
        Me._txtPosReoDuctility_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosReoDuctility_5.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPosReoDuctility_5.ForeColor = System.Drawing.Color.White
        Me._txtPosReoDuctility_5.Location = New System.Drawing.Point(416, 540)
        Me._txtPosReoDuctility_5.MaxLength = 0
        Me._txtPosReoDuctility_5.Multiline = True
        Me._txtPosReoDuctility_5.Name = "_txtPosReoDuctility_5"
        Me._txtPosReoDuctility_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosReoDuctility_5.Size = New System.Drawing.Size(57, 18)
        Me._txtPosReoDuctility_5.TabIndex = 106
        Me._txtPosReoDuctility_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosReoDuctility_5, "Enter the yield strength of the reinforcement, e.g. 400MPa or 450MPa or 500MPa. If " & _
                "reinforcement not provided, leave blank.")
        Me._txtPosReoDuctility_5.Visible = False
        '
        '_txtPosReoDuctility_4
        '
        Me._txtPosReoDuctility_4.AcceptsReturn = True
        Me._txtPosReoDuctility_4.BackColor = System.Drawing.Color.DimGray
        Me._txtPosReoDuctility_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosReoDuctility_4.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPosReoDuctility_4.ForeColor = System.Drawing.Color.White
        Me._txtPosReoDuctility_4.Location = New System.Drawing.Point(360, 540)
        Me._txtPosReoDuctility_4.MaxLength = 0
        Me._txtPosReoDuctility_4.Multiline = True
        Me._txtPosReoDuctility_4.Name = "_txtPosReoDuctility_4"
        Me._txtPosReoDuctility_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosReoDuctility_4.Size = New System.Drawing.Size(57, 18)
        Me._txtPosReoDuctility_4.TabIndex = 105
        Me._txtPosReoDuctility_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosReoDuctility_4, "Enter the yield strength of the reinforcement, e.g. 400MPa or 450MPa or 500MPa. If " & _
                "reinforcement not provided, leave blank.")
        Me._txtPosReoDuctility_4.Visible = False
        '
        '_txtPosReoDuctility_3
        '
        Me._txtPosReoDuctility_3.AcceptsReturn = True
        Me._txtPosReoDuctility_3.BackColor = System.Drawing.Color.DimGray
        Me._txtPosReoDuctility_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosReoDuctility_3.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPosReoDuctility_3.ForeColor = System.Drawing.Color.White
        Me._txtPosReoDuctility_3.Location = New System.Drawing.Point(304, 540)
        Me._txtPosReoDuctility_3.MaxLength = 0
        Me._txtPosReoDuctility_3.Multiline = True
        Me._txtPosReoDuctility_3.Name = "_txtPosReoDuctility_3"
        Me._txtPosReoDuctility_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosReoDuctility_3.Size = New System.Drawing.Size(57, 18)
        Me._txtPosReoDuctility_3.TabIndex = 104
        Me._txtPosReoDuctility_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosReoDuctility_3, "Enter the yield strength of the reinforcement, e.g. 400MPa or 450MPa or 500MPa. If " & _
                "reinforcement not provided, leave blank.")
        Me._txtPosReoDuctility_3.Visible = False
        '
        '_txtPosReoDuctility_2
        '
        Me._txtPosReoDuctility_2.AcceptsReturn = True
        Me._txtPosReoDuctility_2.BackColor = System.Drawing.Color.DimGray
        Me._txtPosReoDuctility_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosReoDuctility_2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPosReoDuctility_2.ForeColor = System.Drawing.Color.White
        Me._txtPosReoDuctility_2.Location = New System.Drawing.Point(248, 540)
        Me._txtPosReoDuctility_2.MaxLength = 0
        Me._txtPosReoDuctility_2.Multiline = True
        Me._txtPosReoDuctility_2.Name = "_txtPosReoDuctility_2"
        Me._txtPosReoDuctility_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosReoDuctility_2.Size = New System.Drawing.Size(57, 18)
        Me._txtPosReoDuctility_2.TabIndex = 103
        Me._txtPosReoDuctility_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosReoDuctility_2, "Enter the yield strength of the reinforcement, e.g. 400MPa or 450MPa or 500MPa. If " & _
                "reinforcement not provided, leave blank.")
        Me._txtPosReoDuctility_2.Visible = False
        '
        '_txtPosReoDuctility_1
        '
        Me._txtPosReoDuctility_1.AcceptsReturn = True
        Me._txtPosReoDuctility_1.BackColor = System.Drawing.Color.DimGray
        Me._txtPosReoDuctility_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosReoDuctility_1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPosReoDuctility_1.ForeColor = System.Drawing.Color.White
        Me._txtPosReoDuctility_1.Location = New System.Drawing.Point(192, 540)
        Me._txtPosReoDuctility_1.MaxLength = 0
        Me._txtPosReoDuctility_1.Multiline = True
        Me._txtPosReoDuctility_1.Name = "_txtPosReoDuctility_1"
        Me._txtPosReoDuctility_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosReoDuctility_1.Size = New System.Drawing.Size(57, 18)
        Me._txtPosReoDuctility_1.TabIndex = 12
        Me._txtPosReoDuctility_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosReoDuctility_1, "Enter the yield strength of the reinforcement, e.g. 400MPa or 450MPa or 500MPa. If " & _
                "reinforcement not provided, leave blank.")
        Me._txtPosReoDuctility_1.Visible = False
        '
        '_txtNegReoEffLHS_10
        '
        Me._txtNegReoEffLHS_10.AcceptsReturn = True
        Me._txtNegReoEffLHS_10.BackColor = System.Drawing.Color.DimGray
        Me._txtNegReoEffLHS_10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtNegReoEffLHS_10.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtNegReoEffLHS_10.ForeColor = System.Drawing.Color.White
        Me._txtNegReoEffLHS_10.Location = New System.Drawing.Point(673, 250)
        Me._txtNegReoEffLHS_10.MaxLength = 0
        Me._txtNegReoEffLHS_10.Multiline = True
        Me._txtNegReoEffLHS_10.Name = "_txtNegReoEffLHS_10"
        Me._txtNegReoEffLHS_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtNegReoEffLHS_10.Size = New System.Drawing.Size(57, 18)
        Me._txtNegReoEffLHS_10.TabIndex = 58
        Me._txtNegReoEffLHS_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtNegReoEffLHS_10, "Must be entered if reinforcement curtailed at known points. Distance would be up t" & _
                "o end of reinforcement less allowance for anchorage length.")
        Me._txtNegReoEffLHS_10.Visible = False
        '
        '_txtNegReoEffLHS_9
        '
        Me._txtNegReoEffLHS_9.AcceptsReturn = True
        Me._txtNegReoEffLHS_9.BackColor = System.Drawing.Color.DimGray
        Me._txtNegReoEffLHS_9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtNegReoEffLHS_9.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtNegReoEffLHS_9.ForeColor = System.Drawing.Color.White
        Me._txtNegReoEffLHS_9.Location = New System.Drawing.Point(617, 250)
        Me._txtNegReoEffLHS_9.MaxLength = 0
        Me._txtNegReoEffLHS_9.Multiline = True
        Me._txtNegReoEffLHS_9.Name = "_txtNegReoEffLHS_9"
        Me._txtNegReoEffLHS_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtNegReoEffLHS_9.Size = New System.Drawing.Size(57, 18)
        Me._txtNegReoEffLHS_9.TabIndex = 57
        Me._txtNegReoEffLHS_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtNegReoEffLHS_9, "Must be entered if reinforcement curtailed at known points. Distance would be up t" & _
                "o end of reinforcement less allowance for anchorage length.")
        Me._txtNegReoEffLHS_9.Visible = False
        '
        '_txtNegReoEffLHS_8
        '
        Me._txtNegReoEffLHS_8.AcceptsReturn = True
        Me._txtNegReoEffLHS_8.BackColor = System.Drawing.Color.DimGray
        Me._txtNegReoEffLHS_8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtNegReoEffLHS_8.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtNegReoEffLHS_8.ForeColor = System.Drawing.Color.White
        Me._txtNegReoEffLHS_8.Location = New System.Drawing.Point(560, 250)
        Me._txtNegReoEffLHS_8.MaxLength = 0
        Me._txtNegReoEffLHS_8.Multiline = True
        Me._txtNegReoEffLHS_8.Name = "_txtNegReoEffLHS_8"
        Me._txtNegReoEffLHS_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtNegReoEffLHS_8.Size = New System.Drawing.Size(57, 18)
        Me._txtNegReoEffLHS_8.TabIndex = 56
        Me._txtNegReoEffLHS_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtNegReoEffLHS_8, "Must be entered if reinforcement curtailed at known points. Distance would be up t" & _
                "o end of reinforcement less allowance for anchorage length.")
        Me._txtNegReoEffLHS_8.Visible = False
        '
        '_txtNegReoEffLHS_7
        '
        Me._txtNegReoEffLHS_7.AcceptsReturn = True
        Me._txtNegReoEffLHS_7.BackColor = System.Drawing.Color.DimGray
        Me._txtNegReoEffLHS_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtNegReoEffLHS_7.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtNegReoEffLHS_7.ForeColor = System.Drawing.Color.White
        Me._txtNegReoEffLHS_7.Location = New System.Drawing.Point(504, 250)
        Me._txtNegReoEffLHS_7.MaxLength = 0
        Me._txtNegReoEffLHS_7.Multiline = True
        Me._txtNegReoEffLHS_7.Name = "_txtNegReoEffLHS_7"
        Me._txtNegReoEffLHS_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtNegReoEffLHS_7.Size = New System.Drawing.Size(57, 18)
        Me._txtNegReoEffLHS_7.TabIndex = 55
        Me._txtNegReoEffLHS_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtNegReoEffLHS_7, "Must be entered if reinforcement curtailed at known points. Distance would be up t" & _
                "o end of reinforcement less allowance for anchorage length.")
        Me._txtNegReoEffLHS_7.Visible = False
        '
        '_txtNegReoEffLHS_6
        '
        Me._txtNegReoEffLHS_6.AcceptsReturn = True
        Me._txtNegReoEffLHS_6.BackColor = System.Drawing.Color.DimGray
        Me._txtNegReoEffLHS_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtNegReoEffLHS_6.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtNegReoEffLHS_6.ForeColor = System.Drawing.Color.White
        Me._txtNegReoEffLHS_6.Location = New System.Drawing.Point(448, 250)
        Me._txtNegReoEffLHS_6.MaxLength = 0
        Me._txtNegReoEffLHS_6.Multiline = True
        Me._txtNegReoEffLHS_6.Name = "_txtNegReoEffLHS_6"
        Me._txtNegReoEffLHS_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtNegReoEffLHS_6.Size = New System.Drawing.Size(57, 18)
        Me._txtNegReoEffLHS_6.TabIndex = 54
        Me._txtNegReoEffLHS_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtNegReoEffLHS_6, "Must be entered if reinforcement curtailed at known points. Distance would be up t" & _
                "o end of reinforcement less allowance for anchorage length.")
        Me._txtNegReoEffLHS_6.Visible = False
        '
        '_txtNegReoEffLHS_5
        '
        Me._txtNegReoEffLHS_5.AcceptsReturn = True
        Me._txtNegReoEffLHS_5.BackColor = System.Drawing.Color.DimGray
        Me._txtNegReoEffLHS_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtNegReoEffLHS_5.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtNegReoEffLHS_5.ForeColor = System.Drawing.Color.White
        Me._txtNegReoEffLHS_5.Location = New System.Drawing.Point(392, 250)
        Me._txtNegReoEffLHS_5.MaxLength = 0
        Me._txtNegReoEffLHS_5.Multiline = True
        Me._txtNegReoEffLHS_5.Name = "_txtNegReoEffLHS_5"
        Me._txtNegReoEffLHS_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtNegReoEffLHS_5.Size = New System.Drawing.Size(57, 18)
        Me._txtNegReoEffLHS_5.TabIndex = 53
        Me._txtNegReoEffLHS_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtNegReoEffLHS_5, "Must be entered if reinforcement curtailed at known points. Distance would be up t" & _
                "o end of reinforcement less allowance for anchorage length.")
        Me._txtNegReoEffLHS_5.Visible = False
        '
        '_txtNegReoEffLHS_4
        '
        Me._txtNegReoEffLHS_4.AcceptsReturn = True
        Me._txtNegReoEffLHS_4.BackColor = System.Drawing.Color.DimGray
        Me._txtNegReoEffLHS_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtNegReoEffLHS_4.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtNegReoEffLHS_4.ForeColor = System.Drawing.Color.White
        Me._txtNegReoEffLHS_4.Location = New System.Drawing.Point(336, 250)
        Me._txtNegReoEffLHS_4.MaxLength = 0
        Me._txtNegReoEffLHS_4.Multiline = True
        Me._txtNegReoEffLHS_4.Name = "_txtNegReoEffLHS_4"
        Me._txtNegReoEffLHS_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtNegReoEffLHS_4.Size = New System.Drawing.Size(57, 18)
        Me._txtNegReoEffLHS_4.TabIndex = 52
        Me._txtNegReoEffLHS_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtNegReoEffLHS_4, "Must be entered if reinforcement curtailed at known points. Distance would be up t" & _
                "o end of reinforcement less allowance for anchorage length.")
        Me._txtNegReoEffLHS_4.Visible = False
        '
        '_txtNegReoEffLHS_3
        '
        Me._txtNegReoEffLHS_3.AcceptsReturn = True
        Me._txtNegReoEffLHS_3.BackColor = System.Drawing.Color.DimGray
        Me._txtNegReoEffLHS_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtNegReoEffLHS_3.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtNegReoEffLHS_3.ForeColor = System.Drawing.Color.White
        Me._txtNegReoEffLHS_3.Location = New System.Drawing.Point(280, 250)
        Me._txtNegReoEffLHS_3.MaxLength = 0
        Me._txtNegReoEffLHS_3.Multiline = True
        Me._txtNegReoEffLHS_3.Name = "_txtNegReoEffLHS_3"
        Me._txtNegReoEffLHS_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtNegReoEffLHS_3.Size = New System.Drawing.Size(57, 18)
        Me._txtNegReoEffLHS_3.TabIndex = 51
        Me._txtNegReoEffLHS_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtNegReoEffLHS_3, "Must be entered if reinforcement curtailed at known points. Distance would be up t" & _
                "o end of reinforcement less allowance for anchorage length.")
        Me._txtNegReoEffLHS_3.Visible = False
        '
        '_txtNegReoEffLHS_2
        '
        Me._txtNegReoEffLHS_2.AcceptsReturn = True
        Me._txtNegReoEffLHS_2.BackColor = System.Drawing.Color.DimGray
        Me._txtNegReoEffLHS_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtNegReoEffLHS_2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtNegReoEffLHS_2.ForeColor = System.Drawing.Color.White
        Me._txtNegReoEffLHS_2.Location = New System.Drawing.Point(224, 250)
        Me._txtNegReoEffLHS_2.MaxLength = 0
        Me._txtNegReoEffLHS_2.Multiline = True
        Me._txtNegReoEffLHS_2.Name = "_txtNegReoEffLHS_2"
        Me._txtNegReoEffLHS_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtNegReoEffLHS_2.Size = New System.Drawing.Size(57, 18)
        Me._txtNegReoEffLHS_2.TabIndex = 6
        Me._txtNegReoEffLHS_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtNegReoEffLHS_2, "Must be entered if reinforcement curtailed at known points. Distance would be up t" & _
                "o end of reinforcement less allowance for anchorage length.")
        Me._txtNegReoEffLHS_2.Visible = False
        '
        'lblPosReoLHSDist
        '
        Me.lblPosReoLHSDist.AcceptsReturn = True
        Me.lblPosReoLHSDist.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblPosReoLHSDist.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.lblPosReoLHSDist.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPosReoLHSDist.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblPosReoLHSDist.Location = New System.Drawing.Point(8, 576)
        Me.lblPosReoLHSDist.MaxLength = 0
        Me.lblPosReoLHSDist.Multiline = True
        Me.lblPosReoLHSDist.Name = "lblPosReoLHSDist"
        Me.lblPosReoLHSDist.ReadOnly = True
        Me.lblPosReoLHSDist.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPosReoLHSDist.Size = New System.Drawing.Size(184, 44)
        Me.lblPosReoLHSDist.TabIndex = 172
        Me.lblPosReoLHSDist.Text = "Distance from centre of support at which " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "reo starts being effective (" & _
            "mm) " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                               " & _
            "      -Left support" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.ToolTip1.SetToolTip(Me.lblPosReoLHSDist, "Must be entered if reinforcement provided and curtailment point known. Distance would be " & _
                "up to end of reinforcement plus anchorage length.")
        '
        'lblNegReoEffLHS
        '
        Me.lblNegReoEffLHS.AcceptsReturn = True
        Me.lblNegReoEffLHS.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblNegReoEffLHS.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.lblNegReoEffLHS.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNegReoEffLHS.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblNegReoEffLHS.Location = New System.Drawing.Point(8, 235)
        Me.lblNegReoEffLHS.MaxLength = 0
        Me.lblNegReoEffLHS.Multiline = True
        Me.lblNegReoEffLHS.Name = "lblNegReoEffLHS"
        Me.lblNegReoEffLHS.ReadOnly = True
        Me.lblNegReoEffLHS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNegReoEffLHS.Size = New System.Drawing.Size(217, 33)
        Me.lblNegReoEffLHS.TabIndex = 224
        Me.lblNegReoEffLHS.Text = "Distance from centre of support at which reo" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ceases to be effective (m" & _
            "m)     - Left of support" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.ToolTip1.SetToolTip(Me.lblNegReoEffLHS, "Must be entered if reinforcement curtailed at known points. Distance would be up t" & _
                "o end of reinforcement less allowance for anchorage length.")
        Me.lblNegReoEffLHS.Visible = False
        '
        '_txtNegReoCentre_10
        '
        Me._txtNegReoCentre_10.AcceptsReturn = True
        Me._txtNegReoCentre_10.BackColor = System.Drawing.Color.White
        Me._txtNegReoCentre_10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtNegReoCentre_10.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtNegReoCentre_10.ForeColor = System.Drawing.Color.Black
        Me._txtNegReoCentre_10.Location = New System.Drawing.Point(672, 219)
        Me._txtNegReoCentre_10.MaxLength = 0
        Me._txtNegReoCentre_10.Multiline = True
        Me._txtNegReoCentre_10.Name = "_txtNegReoCentre_10"
        Me._txtNegReoCentre_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtNegReoCentre_10.Size = New System.Drawing.Size(57, 18)
        Me._txtNegReoCentre_10.TabIndex = 50
        Me._txtNegReoCentre_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtNegReoCentre_10, "Enter the depth to the centroid of negative reinforcement, allowing for top cover" & _
                " and bar diameter.")
        Me._txtNegReoCentre_10.Visible = False
        '
        '_txtNegReoCentre_9
        '
        Me._txtNegReoCentre_9.AcceptsReturn = True
        Me._txtNegReoCentre_9.BackColor = System.Drawing.Color.White
        Me._txtNegReoCentre_9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtNegReoCentre_9.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtNegReoCentre_9.ForeColor = System.Drawing.Color.Black
        Me._txtNegReoCentre_9.Location = New System.Drawing.Point(616, 219)
        Me._txtNegReoCentre_9.MaxLength = 0
        Me._txtNegReoCentre_9.Multiline = True
        Me._txtNegReoCentre_9.Name = "_txtNegReoCentre_9"
        Me._txtNegReoCentre_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtNegReoCentre_9.Size = New System.Drawing.Size(57, 18)
        Me._txtNegReoCentre_9.TabIndex = 49
        Me._txtNegReoCentre_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtNegReoCentre_9, "Enter the depth to the centroid of negative reinforcement, allowing for top cover" & _
                " and bar diameter.")
        Me._txtNegReoCentre_9.Visible = False
        '
        '_txtNegReoCentre_8
        '
        Me._txtNegReoCentre_8.AcceptsReturn = True
        Me._txtNegReoCentre_8.BackColor = System.Drawing.Color.White
        Me._txtNegReoCentre_8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtNegReoCentre_8.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtNegReoCentre_8.ForeColor = System.Drawing.Color.Black
        Me._txtNegReoCentre_8.Location = New System.Drawing.Point(560, 219)
        Me._txtNegReoCentre_8.MaxLength = 0
        Me._txtNegReoCentre_8.Multiline = True
        Me._txtNegReoCentre_8.Name = "_txtNegReoCentre_8"
        Me._txtNegReoCentre_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtNegReoCentre_8.Size = New System.Drawing.Size(57, 18)
        Me._txtNegReoCentre_8.TabIndex = 48
        Me._txtNegReoCentre_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtNegReoCentre_8, "Enter the depth to the centroid of negative reinforcement, allowing for top cover" & _
                " and bar diameter.")
        Me._txtNegReoCentre_8.Visible = False
        '
        '_txtNegReoCentre_7
        '
        Me._txtNegReoCentre_7.AcceptsReturn = True
        Me._txtNegReoCentre_7.BackColor = System.Drawing.Color.White
        Me._txtNegReoCentre_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtNegReoCentre_7.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtNegReoCentre_7.ForeColor = System.Drawing.Color.Black
        Me._txtNegReoCentre_7.Location = New System.Drawing.Point(504, 219)
        Me._txtNegReoCentre_7.MaxLength = 0
        Me._txtNegReoCentre_7.Multiline = True
        Me._txtNegReoCentre_7.Name = "_txtNegReoCentre_7"
        Me._txtNegReoCentre_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtNegReoCentre_7.Size = New System.Drawing.Size(57, 18)
        Me._txtNegReoCentre_7.TabIndex = 47
        Me._txtNegReoCentre_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtNegReoCentre_7, "Enter the depth to the centroid of negative reinforcement, allowing for top cover" & _
                " and bar diameter.")
        Me._txtNegReoCentre_7.Visible = False
        '
        '_txtNegReoCentre_6
        '
        Me._txtNegReoCentre_6.AcceptsReturn = True
        Me._txtNegReoCentre_6.BackColor = System.Drawing.Color.White
        Me._txtNegReoCentre_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtNegReoCentre_6.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtNegReoCentre_6.ForeColor = System.Drawing.Color.Black
        Me._txtNegReoCentre_6.Location = New System.Drawing.Point(448, 219)
        Me._txtNegReoCentre_6.MaxLength = 0
        Me._txtNegReoCentre_6.Multiline = True
        Me._txtNegReoCentre_6.Name = "_txtNegReoCentre_6"
        Me._txtNegReoCentre_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtNegReoCentre_6.Size = New System.Drawing.Size(57, 18)
        Me._txtNegReoCentre_6.TabIndex = 46
        Me._txtNegReoCentre_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtNegReoCentre_6, "Enter the depth to the centroid of negative reinforcement, allowing for top cover" & _
                " and bar diameter.")
        Me._txtNegReoCentre_6.Visible = False
        '
        '_txtNegReoCentre_5
        '
        Me._txtNegReoCentre_5.AcceptsReturn = True
        Me._txtNegReoCentre_5.BackColor = System.Drawing.Color.White
        Me._txtNegReoCentre_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtNegReoCentre_5.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtNegReoCentre_5.ForeColor = System.Drawing.Color.Black
        Me._txtNegReoCentre_5.Location = New System.Drawing.Point(392, 219)
        Me._txtNegReoCentre_5.MaxLength = 0
        Me._txtNegReoCentre_5.Multiline = True
        Me._txtNegReoCentre_5.Name = "_txtNegReoCentre_5"
        Me._txtNegReoCentre_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtNegReoCentre_5.Size = New System.Drawing.Size(57, 18)
        Me._txtNegReoCentre_5.TabIndex = 45
        Me._txtNegReoCentre_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtNegReoCentre_5, "Enter the depth to the centroid of negative reinforcement, allowing for top cover" & _
                " and bar diameter.")
        Me._txtNegReoCentre_5.Visible = False
        '
        '_txtNegReoCentre_4
        '
        Me._txtNegReoCentre_4.AcceptsReturn = True
        Me._txtNegReoCentre_4.BackColor = System.Drawing.Color.White
        Me._txtNegReoCentre_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtNegReoCentre_4.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtNegReoCentre_4.ForeColor = System.Drawing.Color.Black
        Me._txtNegReoCentre_4.Location = New System.Drawing.Point(336, 219)
        Me._txtNegReoCentre_4.MaxLength = 0
        Me._txtNegReoCentre_4.Multiline = True
        Me._txtNegReoCentre_4.Name = "_txtNegReoCentre_4"
        Me._txtNegReoCentre_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtNegReoCentre_4.Size = New System.Drawing.Size(57, 18)
        Me._txtNegReoCentre_4.TabIndex = 44
        Me._txtNegReoCentre_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtNegReoCentre_4, "Enter the depth to the centroid of negative reinforcement, allowing for top cover" & _
                " and bar diameter.")
        Me._txtNegReoCentre_4.Visible = False
        '
        '_txtNegReoCentre_3
        '
        Me._txtNegReoCentre_3.AcceptsReturn = True
        Me._txtNegReoCentre_3.BackColor = System.Drawing.Color.White
        Me._txtNegReoCentre_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtNegReoCentre_3.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtNegReoCentre_3.ForeColor = System.Drawing.Color.Black
        Me._txtNegReoCentre_3.Location = New System.Drawing.Point(280, 219)
        Me._txtNegReoCentre_3.MaxLength = 0
        Me._txtNegReoCentre_3.Multiline = True
        Me._txtNegReoCentre_3.Name = "_txtNegReoCentre_3"
        Me._txtNegReoCentre_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtNegReoCentre_3.Size = New System.Drawing.Size(57, 18)
        Me._txtNegReoCentre_3.TabIndex = 43
        Me._txtNegReoCentre_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtNegReoCentre_3, "Enter the depth to the centroid of negative reinforcement, allowing for top cover" & _
                " and bar diameter.")
        Me._txtNegReoCentre_3.Visible = False
        '
        '_txtNegReoCentre_2
        '
        Me._txtNegReoCentre_2.AcceptsReturn = True
        Me._txtNegReoCentre_2.BackColor = System.Drawing.Color.White
        Me._txtNegReoCentre_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtNegReoCentre_2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtNegReoCentre_2.ForeColor = System.Drawing.Color.Black
        Me._txtNegReoCentre_2.Location = New System.Drawing.Point(224, 219)
        Me._txtNegReoCentre_2.MaxLength = 0
        Me._txtNegReoCentre_2.Multiline = True
        Me._txtNegReoCentre_2.Name = "_txtNegReoCentre_2"
        Me._txtNegReoCentre_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtNegReoCentre_2.Size = New System.Drawing.Size(57, 18)
        Me._txtNegReoCentre_2.TabIndex = 4
        Me._txtNegReoCentre_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtNegReoCentre_2, "Enter the depth to the centroid of negative reinforcement, allowing for top cover" & _
                " and bar diameter.")
        Me._txtNegReoCentre_2.Visible = False
        '
        '_txtDuctilityClass_10
        '
        Me._txtDuctilityClass_10.AcceptsReturn = True
        Me._txtDuctilityClass_10.BackColor = System.Drawing.Color.White
        Me._txtDuctilityClass_10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtDuctilityClass_10.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtDuctilityClass_10.ForeColor = System.Drawing.Color.Black
        Me._txtDuctilityClass_10.Location = New System.Drawing.Point(672, 201)
        Me._txtDuctilityClass_10.MaxLength = 0
        Me._txtDuctilityClass_10.Multiline = True
        Me._txtDuctilityClass_10.Name = "_txtDuctilityClass_10"
        Me._txtDuctilityClass_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtDuctilityClass_10.Size = New System.Drawing.Size(57, 18)
        Me._txtDuctilityClass_10.TabIndex = 42
        Me._txtDuctilityClass_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtDuctilityClass_10, "Enter either Normal or Low. No redistribution of moment is allowed if Low ductili" & _
                "ty reo is used.")
        Me._txtDuctilityClass_10.Visible = False
        '
        '_txtDuctilityClass_9
        '
        Me._txtDuctilityClass_9.AcceptsReturn = True
        Me._txtDuctilityClass_9.BackColor = System.Drawing.Color.White
        Me._txtDuctilityClass_9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtDuctilityClass_9.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtDuctilityClass_9.ForeColor = System.Drawing.Color.Black
        Me._txtDuctilityClass_9.Location = New System.Drawing.Point(616, 201)
        Me._txtDuctilityClass_9.MaxLength = 0
        Me._txtDuctilityClass_9.Multiline = True
        Me._txtDuctilityClass_9.Name = "_txtDuctilityClass_9"
        Me._txtDuctilityClass_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtDuctilityClass_9.Size = New System.Drawing.Size(57, 18)
        Me._txtDuctilityClass_9.TabIndex = 41
        Me._txtDuctilityClass_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtDuctilityClass_9, "Enter either Normal or Low. No redistribution of moment is allowed if Low ductili" & _
                "ty reo is used.")
        Me._txtDuctilityClass_9.Visible = False
        '
        '_txtDuctilityClass_8
        '
        Me._txtDuctilityClass_8.AcceptsReturn = True
        Me._txtDuctilityClass_8.BackColor = System.Drawing.Color.White
        Me._txtDuctilityClass_8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtDuctilityClass_8.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtDuctilityClass_8.ForeColor = System.Drawing.Color.Black
        Me._txtDuctilityClass_8.Location = New System.Drawing.Point(560, 201)
        Me._txtDuctilityClass_8.MaxLength = 0
        Me._txtDuctilityClass_8.Multiline = True
        Me._txtDuctilityClass_8.Name = "_txtDuctilityClass_8"
        Me._txtDuctilityClass_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtDuctilityClass_8.Size = New System.Drawing.Size(57, 18)
        Me._txtDuctilityClass_8.TabIndex = 40
        Me._txtDuctilityClass_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.InitializeComponentPart2()
        Me.InitializeComponentPart3()
        Me.InitializeComponentPart4()
        Me.InitializeComponentPart5()
        Me.InitializeComponentPart6()
    End Sub

#End Region
End Class
