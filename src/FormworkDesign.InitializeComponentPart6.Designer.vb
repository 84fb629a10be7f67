Partial Class FormworkDesign
	Inherits System.Windows.Forms.Form

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponentPart6()
        Me._txtMomShearCap1_5.ReadOnly = True
        Me._txtMomShearCap1_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMomShearCap1_5.Size = New System.Drawing.Size(57, 19)
        Me._txtMomShearCap1_5.TabIndex = 702
        Me._txtMomShearCap1_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMomShearCap1_5, "The maximum value of the moment and shear interaction constant is given here.")
        Me._txtMomShearCap1_5.Visible = False
        '
        '_txtMomShearCap1_4
        '
        Me._txtMomShearCap1_4.AcceptsReturn = True
        Me._txtMomShearCap1_4.BackColor = System.Drawing.Color.White
        Me._txtMomShearCap1_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMomShearCap1_4.ForeColor = System.Drawing.Color.Black
        Me._txtMomShearCap1_4.Location = New System.Drawing.Point(366, 695)
        Me._txtMomShearCap1_4.MaxLength = 0
        Me._txtMomShearCap1_4.Multiline = True
        Me._txtMomShearCap1_4.Name = "_txtMomShearCap1_4"
        Me._txtMomShearCap1_4.ReadOnly = True
        Me._txtMomShearCap1_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMomShearCap1_4.Size = New System.Drawing.Size(57, 19)
        Me._txtMomShearCap1_4.TabIndex = 698
        Me._txtMomShearCap1_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMomShearCap1_4, "The maximum value of the moment and shear interaction constant is given here.")
        Me._txtMomShearCap1_4.Visible = False
        '
        '_txtMomShearCap1_3
        '
        Me._txtMomShearCap1_3.AcceptsReturn = True
        Me._txtMomShearCap1_3.BackColor = System.Drawing.Color.White
        Me._txtMomShearCap1_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMomShearCap1_3.ForeColor = System.Drawing.Color.Black
        Me._txtMomShearCap1_3.Location = New System.Drawing.Point(310, 695)
        Me._txtMomShearCap1_3.MaxLength = 0
        Me._txtMomShearCap1_3.Multiline = True
        Me._txtMomShearCap1_3.Name = "_txtMomShearCap1_3"
        Me._txtMomShearCap1_3.ReadOnly = True
        Me._txtMomShearCap1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMomShearCap1_3.Size = New System.Drawing.Size(57, 19)
        Me._txtMomShearCap1_3.TabIndex = 694
        Me._txtMomShearCap1_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMomShearCap1_3, "The maximum value of the moment and shear interaction constant is given here.")
        Me._txtMomShearCap1_3.Visible = False
        '
        '_txtMomShearCap1_2
        '
        Me._txtMomShearCap1_2.AcceptsReturn = True
        Me._txtMomShearCap1_2.BackColor = System.Drawing.Color.White
        Me._txtMomShearCap1_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMomShearCap1_2.ForeColor = System.Drawing.Color.Black
        Me._txtMomShearCap1_2.Location = New System.Drawing.Point(254, 695)
        Me._txtMomShearCap1_2.MaxLength = 0
        Me._txtMomShearCap1_2.Multiline = True
        Me._txtMomShearCap1_2.Name = "_txtMomShearCap1_2"
        Me._txtMomShearCap1_2.ReadOnly = True
        Me._txtMomShearCap1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMomShearCap1_2.Size = New System.Drawing.Size(57, 19)
        Me._txtMomShearCap1_2.TabIndex = 690
        Me._txtMomShearCap1_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMomShearCap1_2, "The maximum value of the moment and shear interaction constant is given here.")
        Me._txtMomShearCap1_2.Visible = False
        '
        '_txtMomShearCap1_1
        '
        Me._txtMomShearCap1_1.AcceptsReturn = True
        Me._txtMomShearCap1_1.BackColor = System.Drawing.Color.White
        Me._txtMomShearCap1_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMomShearCap1_1.ForeColor = System.Drawing.Color.Black
        Me._txtMomShearCap1_1.Location = New System.Drawing.Point(198, 695)
        Me._txtMomShearCap1_1.MaxLength = 0
        Me._txtMomShearCap1_1.Multiline = True
        Me._txtMomShearCap1_1.Name = "_txtMomShearCap1_1"
        Me._txtMomShearCap1_1.ReadOnly = True
        Me._txtMomShearCap1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMomShearCap1_1.Size = New System.Drawing.Size(57, 19)
        Me._txtMomShearCap1_1.TabIndex = 686
        Me._txtMomShearCap1_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMomShearCap1_1, "The maximum value of the moment and shear interaction constant is given here.")
        '
        'lblMaxMomShear
        '
        Me.lblMaxMomShear.BackColor = System.Drawing.Color.Transparent
        Me.lblMaxMomShear.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMaxMomShear.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMaxMomShear.ForeColor = System.Drawing.Color.Black
        Me.lblMaxMomShear.Location = New System.Drawing.Point(8, 695)
        Me.lblMaxMomShear.Name = "lblMaxMomShear"
        Me.lblMaxMomShear.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMaxMomShear.Size = New System.Drawing.Size(193, 19)
        Me.lblMaxMomShear.TabIndex = 682
        Me.lblMaxMomShear.Text = "Max Interaction Constant"
        Me.ToolTip1.SetToolTip(Me.lblMaxMomShear, "The maximum value of the moment and shear interaction constant is given here.")
        '
        '_txtMomShear2b_11
        '
        Me._txtMomShear2b_11.AcceptsReturn = True
        Me._txtMomShear2b_11.BackColor = System.Drawing.Color.White
        Me._txtMomShear2b_11.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMomShear2b_11.ForeColor = System.Drawing.Color.Black
        Me._txtMomShear2b_11.Location = New System.Drawing.Point(758, 679)
        Me._txtMomShear2b_11.MaxLength = 0
        Me._txtMomShear2b_11.Multiline = True
        Me._txtMomShear2b_11.Name = "_txtMomShear2b_11"
        Me._txtMomShear2b_11.ReadOnly = True
        Me._txtMomShear2b_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMomShear2b_11.Size = New System.Drawing.Size(57, 19)
        Me._txtMomShear2b_11.TabIndex = 725
        Me._txtMomShear2b_11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMomShear2b_11, "The value of the moment and shear interaction constant due to Stage IIb design loa" &
        "ds is given here.")
        Me._txtMomShear2b_11.Visible = False
        '
        '_txtMomShear2b_10
        '
        Me._txtMomShear2b_10.AcceptsReturn = True
        Me._txtMomShear2b_10.BackColor = System.Drawing.Color.White
        Me._txtMomShear2b_10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMomShear2b_10.ForeColor = System.Drawing.Color.Black
        Me._txtMomShear2b_10.Location = New System.Drawing.Point(702, 679)
        Me._txtMomShear2b_10.MaxLength = 0
        Me._txtMomShear2b_10.Multiline = True
        Me._txtMomShear2b_10.Name = "_txtMomShear2b_10"
        Me._txtMomShear2b_10.ReadOnly = True
        Me._txtMomShear2b_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMomShear2b_10.Size = New System.Drawing.Size(57, 19)
        Me._txtMomShear2b_10.TabIndex = 721
        Me._txtMomShear2b_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMomShear2b_10, "The value of the moment and shear interaction constant due to Stage IIb design loa" &
        "ds is given here.")
        Me._txtMomShear2b_10.Visible = False
        '
        '_txtMomShear2b_9
        '
        Me._txtMomShear2b_9.AcceptsReturn = True
        Me._txtMomShear2b_9.BackColor = System.Drawing.Color.White
        Me._txtMomShear2b_9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMomShear2b_9.ForeColor = System.Drawing.Color.Black
        Me._txtMomShear2b_9.Location = New System.Drawing.Point(646, 679)
        Me._txtMomShear2b_9.MaxLength = 0
        Me._txtMomShear2b_9.Multiline = True
        Me._txtMomShear2b_9.Name = "_txtMomShear2b_9"
        Me._txtMomShear2b_9.ReadOnly = True
        Me._txtMomShear2b_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMomShear2b_9.Size = New System.Drawing.Size(57, 19)
        Me._txtMomShear2b_9.TabIndex = 717
        Me._txtMomShear2b_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMomShear2b_9, "The value of the moment and shear interaction constant due to Stage IIb design loa" &
        "ds is given here.")
        Me._txtMomShear2b_9.Visible = False
        '
        '_txtMomShear2b_8
        '
        Me._txtMomShear2b_8.AcceptsReturn = True
        Me._txtMomShear2b_8.BackColor = System.Drawing.Color.White
        Me._txtMomShear2b_8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMomShear2b_8.ForeColor = System.Drawing.Color.Black
        Me._txtMomShear2b_8.Location = New System.Drawing.Point(590, 679)
        Me._txtMomShear2b_8.MaxLength = 0
        Me._txtMomShear2b_8.Multiline = True
        Me._txtMomShear2b_8.Name = "_txtMomShear2b_8"
        Me._txtMomShear2b_8.ReadOnly = True
        Me._txtMomShear2b_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMomShear2b_8.Size = New System.Drawing.Size(57, 19)
        Me._txtMomShear2b_8.TabIndex = 713
        Me._txtMomShear2b_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMomShear2b_8, "The value of the moment and shear interaction constant due to Stage IIb design loa" &
        "ds is given here.")
        Me._txtMomShear2b_8.Visible = False
        '
        '_txtMomShear2b_7
        '
        Me._txtMomShear2b_7.AcceptsReturn = True
        Me._txtMomShear2b_7.BackColor = System.Drawing.Color.White
        Me._txtMomShear2b_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMomShear2b_7.ForeColor = System.Drawing.Color.Black
        Me._txtMomShear2b_7.Location = New System.Drawing.Point(534, 679)
        Me._txtMomShear2b_7.MaxLength = 0
        Me._txtMomShear2b_7.Multiline = True
        Me._txtMomShear2b_7.Name = "_txtMomShear2b_7"
        Me._txtMomShear2b_7.ReadOnly = True
        Me._txtMomShear2b_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMomShear2b_7.Size = New System.Drawing.Size(57, 19)
        Me._txtMomShear2b_7.TabIndex = 709
        Me._txtMomShear2b_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMomShear2b_7, "The value of the moment and shear interaction constant due to Stage IIb design loa" &
        "ds is given here.")
        Me._txtMomShear2b_7.Visible = False
        '
        '_txtMomShear2b_6
        '
        Me._txtMomShear2b_6.AcceptsReturn = True
        Me._txtMomShear2b_6.BackColor = System.Drawing.Color.White
        Me._txtMomShear2b_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMomShear2b_6.ForeColor = System.Drawing.Color.Black
        Me._txtMomShear2b_6.Location = New System.Drawing.Point(478, 679)
        Me._txtMomShear2b_6.MaxLength = 0
        Me._txtMomShear2b_6.Multiline = True
        Me._txtMomShear2b_6.Name = "_txtMomShear2b_6"
        Me._txtMomShear2b_6.ReadOnly = True
        Me._txtMomShear2b_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMomShear2b_6.Size = New System.Drawing.Size(57, 19)
        Me._txtMomShear2b_6.TabIndex = 705
        Me._txtMomShear2b_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMomShear2b_6, "The value of the moment and shear interaction constant due to Stage IIb design loa" &
        "ds is given here.")
        Me._txtMomShear2b_6.Visible = False
        '
        '_txtMomShear2b_5
        '
        Me._txtMomShear2b_5.AcceptsReturn = True
        Me._txtMomShear2b_5.BackColor = System.Drawing.Color.White
        Me._txtMomShear2b_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMomShear2b_5.ForeColor = System.Drawing.Color.Black
        Me._txtMomShear2b_5.Location = New System.Drawing.Point(422, 679)
        Me._txtMomShear2b_5.MaxLength = 0
        Me._txtMomShear2b_5.Multiline = True
        Me._txtMomShear2b_5.Name = "_txtMomShear2b_5"
        Me._txtMomShear2b_5.ReadOnly = True
        Me._txtMomShear2b_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMomShear2b_5.Size = New System.Drawing.Size(57, 19)
        Me._txtMomShear2b_5.TabIndex = 701
        Me._txtMomShear2b_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMomShear2b_5, "The value of the moment and shear interaction constant due to Stage IIb design loa" &
        "ds is given here.")
        Me._txtMomShear2b_5.Visible = False
        '
        '_txtMomShear2b_4
        '
        Me._txtMomShear2b_4.AcceptsReturn = True
        Me._txtMomShear2b_4.BackColor = System.Drawing.Color.White
        Me._txtMomShear2b_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMomShear2b_4.ForeColor = System.Drawing.Color.Black
        Me._txtMomShear2b_4.Location = New System.Drawing.Point(366, 679)
        Me._txtMomShear2b_4.MaxLength = 0
        Me._txtMomShear2b_4.Multiline = True
        Me._txtMomShear2b_4.Name = "_txtMomShear2b_4"
        Me._txtMomShear2b_4.ReadOnly = True
        Me._txtMomShear2b_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMomShear2b_4.Size = New System.Drawing.Size(57, 19)
        Me._txtMomShear2b_4.TabIndex = 697
        Me._txtMomShear2b_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMomShear2b_4, "The value of the moment and shear interaction constant due to Stage IIb design loa" &
        "ds is given here.")
        Me._txtMomShear2b_4.Visible = False
        '
        '_txtMomShear2b_3
        '
        Me._txtMomShear2b_3.AcceptsReturn = True
        Me._txtMomShear2b_3.BackColor = System.Drawing.Color.White
        Me._txtMomShear2b_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMomShear2b_3.ForeColor = System.Drawing.Color.Black
        Me._txtMomShear2b_3.Location = New System.Drawing.Point(310, 679)
        Me._txtMomShear2b_3.MaxLength = 0
        Me._txtMomShear2b_3.Multiline = True
        Me._txtMomShear2b_3.Name = "_txtMomShear2b_3"
        Me._txtMomShear2b_3.ReadOnly = True
        Me._txtMomShear2b_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMomShear2b_3.Size = New System.Drawing.Size(57, 19)
        Me._txtMomShear2b_3.TabIndex = 693
        Me._txtMomShear2b_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMomShear2b_3, "The value of the moment and shear interaction constant due to Stage IIb design loa" &
        "ds is given here.")
        Me._txtMomShear2b_3.Visible = False
        '
        '_txtMomShear2b_2
        '
        Me._txtMomShear2b_2.AcceptsReturn = True
        Me._txtMomShear2b_2.BackColor = System.Drawing.Color.White
        Me._txtMomShear2b_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMomShear2b_2.ForeColor = System.Drawing.Color.Black
        Me._txtMomShear2b_2.Location = New System.Drawing.Point(254, 679)
        Me._txtMomShear2b_2.MaxLength = 0
        Me._txtMomShear2b_2.Multiline = True
        Me._txtMomShear2b_2.Name = "_txtMomShear2b_2"
        Me._txtMomShear2b_2.ReadOnly = True
        Me._txtMomShear2b_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMomShear2b_2.Size = New System.Drawing.Size(57, 19)
        Me._txtMomShear2b_2.TabIndex = 689
        Me._txtMomShear2b_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMomShear2b_2, "The value of the moment and shear interaction constant due to Stage IIb design loa" &
        "ds is given here.")
        Me._txtMomShear2b_2.Visible = False
        '
        '_txtMomShear2b_1
        '
        Me._txtMomShear2b_1.AcceptsReturn = True
        Me._txtMomShear2b_1.BackColor = System.Drawing.Color.White
        Me._txtMomShear2b_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMomShear2b_1.ForeColor = System.Drawing.Color.Black
        Me._txtMomShear2b_1.Location = New System.Drawing.Point(198, 679)
        Me._txtMomShear2b_1.MaxLength = 0
        Me._txtMomShear2b_1.Multiline = True
        Me._txtMomShear2b_1.Name = "_txtMomShear2b_1"
        Me._txtMomShear2b_1.ReadOnly = True
        Me._txtMomShear2b_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMomShear2b_1.Size = New System.Drawing.Size(57, 19)
        Me._txtMomShear2b_1.TabIndex = 685
        Me._txtMomShear2b_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMomShear2b_1, "The value of the moment and shear interaction constant due to Stage IIb design loa" &
        "ds is given here.")
        '
        'lblMomShear2b
        '
        Me.lblMomShear2b.BackColor = System.Drawing.Color.Transparent
        Me.lblMomShear2b.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMomShear2b.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMomShear2b.ForeColor = System.Drawing.Color.Black
        Me.lblMomShear2b.Location = New System.Drawing.Point(8, 679)
        Me.lblMomShear2b.Name = "lblMomShear2b"
        Me.lblMomShear2b.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMomShear2b.Size = New System.Drawing.Size(193, 19)
        Me.lblMomShear2b.TabIndex = 681
        Me.lblMomShear2b.Text = "Mom+Shear Interaction Const - Stg IIb"
        Me.ToolTip1.SetToolTip(Me.lblMomShear2b, "The value of the moment and shear interaction constant due to Stage IIb design loa" &
        "ds is given here.")
        '
        '_txtMomShear2a_11
        '
        Me._txtMomShear2a_11.AcceptsReturn = True
        Me._txtMomShear2a_11.BackColor = System.Drawing.Color.White
        Me._txtMomShear2a_11.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMomShear2a_11.ForeColor = System.Drawing.Color.Black
        Me._txtMomShear2a_11.Location = New System.Drawing.Point(758, 663)
        Me._txtMomShear2a_11.MaxLength = 0
        Me._txtMomShear2a_11.Multiline = True
        Me._txtMomShear2a_11.Name = "_txtMomShear2a_11"
        Me._txtMomShear2a_11.ReadOnly = True
        Me._txtMomShear2a_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMomShear2a_11.Size = New System.Drawing.Size(57, 19)
        Me._txtMomShear2a_11.TabIndex = 724
        Me._txtMomShear2a_11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMomShear2a_11, "The value of the moment and shear interaction constant due to Stage IIa design loa" &
        "ds is given here.")
        Me._txtMomShear2a_11.Visible = False
        '
        '_txtMomShear2a_10
        '
        Me._txtMomShear2a_10.AcceptsReturn = True
        Me._txtMomShear2a_10.BackColor = System.Drawing.Color.White
        Me._txtMomShear2a_10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMomShear2a_10.ForeColor = System.Drawing.Color.Black
        Me._txtMomShear2a_10.Location = New System.Drawing.Point(702, 663)
        Me._txtMomShear2a_10.MaxLength = 0
        Me._txtMomShear2a_10.Multiline = True
        Me._txtMomShear2a_10.Name = "_txtMomShear2a_10"
        Me._txtMomShear2a_10.ReadOnly = True
        Me._txtMomShear2a_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMomShear2a_10.Size = New System.Drawing.Size(57, 19)
        Me._txtMomShear2a_10.TabIndex = 720
        Me._txtMomShear2a_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMomShear2a_10, "The value of the moment and shear interaction constant due to Stage IIa design loa" &
        "ds is given here.")
        Me._txtMomShear2a_10.Visible = False
        '
        '_txtMomShear2a_9
        '
        Me._txtMomShear2a_9.AcceptsReturn = True
        Me._txtMomShear2a_9.BackColor = System.Drawing.Color.White
        Me._txtMomShear2a_9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMomShear2a_9.ForeColor = System.Drawing.Color.Black
        Me._txtMomShear2a_9.Location = New System.Drawing.Point(646, 663)
        Me._txtMomShear2a_9.MaxLength = 0
        Me._txtMomShear2a_9.Multiline = True
        Me._txtMomShear2a_9.Name = "_txtMomShear2a_9"
        Me._txtMomShear2a_9.ReadOnly = True
        Me._txtMomShear2a_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMomShear2a_9.Size = New System.Drawing.Size(57, 19)
        Me._txtMomShear2a_9.TabIndex = 716
        Me._txtMomShear2a_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMomShear2a_9, "The value of the moment and shear interaction constant due to Stage IIa design loa" &
        "ds is given here.")
        Me._txtMomShear2a_9.Visible = False
        '
        '_txtMomShear2a_8
        '
        Me._txtMomShear2a_8.AcceptsReturn = True
        Me._txtMomShear2a_8.BackColor = System.Drawing.Color.White
        Me._txtMomShear2a_8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMomShear2a_8.ForeColor = System.Drawing.Color.Black
        Me._txtMomShear2a_8.Location = New System.Drawing.Point(590, 663)
        Me._txtMomShear2a_8.MaxLength = 0
        Me._txtMomShear2a_8.Multiline = True
        Me._txtMomShear2a_8.Name = "_txtMomShear2a_8"
        Me._txtMomShear2a_8.ReadOnly = True
        Me._txtMomShear2a_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMomShear2a_8.Size = New System.Drawing.Size(57, 19)
        Me._txtMomShear2a_8.TabIndex = 712
        Me._txtMomShear2a_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMomShear2a_8, "The value of the moment and shear interaction constant due to Stage IIa design loa" &
        "ds is given here.")
        Me._txtMomShear2a_8.Visible = False
        '
        '_txtMomShear2a_7
        '
        Me._txtMomShear2a_7.AcceptsReturn = True
        Me._txtMomShear2a_7.BackColor = System.Drawing.Color.White
        Me._txtMomShear2a_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMomShear2a_7.ForeColor = System.Drawing.Color.Black
        Me._txtMomShear2a_7.Location = New System.Drawing.Point(534, 663)
        Me._txtMomShear2a_7.MaxLength = 0
        Me._txtMomShear2a_7.Multiline = True
        Me._txtMomShear2a_7.Name = "_txtMomShear2a_7"
        Me._txtMomShear2a_7.ReadOnly = True
        Me._txtMomShear2a_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMomShear2a_7.Size = New System.Drawing.Size(57, 19)
        Me._txtMomShear2a_7.TabIndex = 708
        Me._txtMomShear2a_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMomShear2a_7, "The value of the moment and shear interaction constant due to Stage IIa design loa" &
        "ds is given here.")
        Me._txtMomShear2a_7.Visible = False
        '
        '_txtMomShear2a_6
        '
        Me._txtMomShear2a_6.AcceptsReturn = True
        Me._txtMomShear2a_6.BackColor = System.Drawing.Color.White
        Me._txtMomShear2a_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMomShear2a_6.ForeColor = System.Drawing.Color.Black
        Me._txtMomShear2a_6.Location = New System.Drawing.Point(478, 663)
        Me._txtMomShear2a_6.MaxLength = 0
        Me._txtMomShear2a_6.Multiline = True
        Me._txtMomShear2a_6.Name = "_txtMomShear2a_6"
        Me._txtMomShear2a_6.ReadOnly = True
        Me._txtMomShear2a_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMomShear2a_6.Size = New System.Drawing.Size(57, 19)
        Me._txtMomShear2a_6.TabIndex = 704
        Me._txtMomShear2a_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMomShear2a_6, "The value of the moment and shear interaction constant due to Stage IIa design loa" &
        "ds is given here.")
        Me._txtMomShear2a_6.Visible = False
        '
        '_txtMomShear2a_5
        '
        Me._txtMomShear2a_5.AcceptsReturn = True
        Me._txtMomShear2a_5.BackColor = System.Drawing.Color.White
        Me._txtMomShear2a_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMomShear2a_5.ForeColor = System.Drawing.Color.Black
        Me._txtMomShear2a_5.Location = New System.Drawing.Point(422, 663)
        Me._txtMomShear2a_5.MaxLength = 0
        Me._txtMomShear2a_5.Multiline = True
        Me._txtMomShear2a_5.Name = "_txtMomShear2a_5"
        Me._txtMomShear2a_5.ReadOnly = True
        Me._txtMomShear2a_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMomShear2a_5.Size = New System.Drawing.Size(57, 19)
        Me._txtMomShear2a_5.TabIndex = 700
        Me._txtMomShear2a_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMomShear2a_5, "The value of the moment and shear interaction constant due to Stage IIa design loa" &
        "ds is given here.")
        Me._txtMomShear2a_5.Visible = False
        '
        '_txtMomShear2a_4
        '
        Me._txtMomShear2a_4.AcceptsReturn = True
        Me._txtMomShear2a_4.BackColor = System.Drawing.Color.White
        Me._txtMomShear2a_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMomShear2a_4.ForeColor = System.Drawing.Color.Black
        Me._txtMomShear2a_4.Location = New System.Drawing.Point(366, 663)
        Me._txtMomShear2a_4.MaxLength = 0
        Me._txtMomShear2a_4.Multiline = True
        Me._txtMomShear2a_4.Name = "_txtMomShear2a_4"
        Me._txtMomShear2a_4.ReadOnly = True
        Me._txtMomShear2a_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMomShear2a_4.Size = New System.Drawing.Size(57, 19)
        Me._txtMomShear2a_4.TabIndex = 696
        Me._txtMomShear2a_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMomShear2a_4, "The value of the moment and shear interaction constant due to Stage IIa design loa" &
        "ds is given here.")
        Me._txtMomShear2a_4.Visible = False
        '
        '_txtMomShear2a_3
        '
        Me._txtMomShear2a_3.AcceptsReturn = True
        Me._txtMomShear2a_3.BackColor = System.Drawing.Color.White
        Me._txtMomShear2a_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMomShear2a_3.ForeColor = System.Drawing.Color.Black
        Me._txtMomShear2a_3.Location = New System.Drawing.Point(310, 663)
        Me._txtMomShear2a_3.MaxLength = 0
        Me._txtMomShear2a_3.Multiline = True
        Me._txtMomShear2a_3.Name = "_txtMomShear2a_3"
        Me._txtMomShear2a_3.ReadOnly = True
        Me._txtMomShear2a_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMomShear2a_3.Size = New System.Drawing.Size(57, 19)
        Me._txtMomShear2a_3.TabIndex = 692
        Me._txtMomShear2a_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMomShear2a_3, "The value of the moment and shear interaction constant due to Stage IIa design loa" &
        "ds is given here.")
        Me._txtMomShear2a_3.Visible = False
        '
        '_txtMomShear2a_2
        '
        Me._txtMomShear2a_2.AcceptsReturn = True
        Me._txtMomShear2a_2.BackColor = System.Drawing.Color.White
        Me._txtMomShear2a_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMomShear2a_2.ForeColor = System.Drawing.Color.Black
        Me._txtMomShear2a_2.Location = New System.Drawing.Point(254, 663)
        Me._txtMomShear2a_2.MaxLength = 0
        Me._txtMomShear2a_2.Multiline = True
        Me._txtMomShear2a_2.Name = "_txtMomShear2a_2"
        Me._txtMomShear2a_2.ReadOnly = True
        Me._txtMomShear2a_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMomShear2a_2.Size = New System.Drawing.Size(57, 19)
        Me._txtMomShear2a_2.TabIndex = 688
        Me._txtMomShear2a_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMomShear2a_2, "The value of the moment and shear interaction constant due to Stage IIa design loa" &
        "ds is given here.")
        Me._txtMomShear2a_2.Visible = False
        '
        '_txtMomShear2a_1
        '
        Me._txtMomShear2a_1.AcceptsReturn = True
        Me._txtMomShear2a_1.BackColor = System.Drawing.Color.White
        Me._txtMomShear2a_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMomShear2a_1.ForeColor = System.Drawing.Color.Black
        Me._txtMomShear2a_1.Location = New System.Drawing.Point(198, 663)
        Me._txtMomShear2a_1.MaxLength = 0
        Me._txtMomShear2a_1.Multiline = True
        Me._txtMomShear2a_1.Name = "_txtMomShear2a_1"
        Me._txtMomShear2a_1.ReadOnly = True
        Me._txtMomShear2a_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMomShear2a_1.Size = New System.Drawing.Size(57, 19)
        Me._txtMomShear2a_1.TabIndex = 684
        Me._txtMomShear2a_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMomShear2a_1, "The value of the moment and shear interaction constant due to Stage IIa design loa" &
        "ds is given here.")
        '
        'lblMomShear2a
        '
        Me.lblMomShear2a.BackColor = System.Drawing.Color.Transparent
        Me.lblMomShear2a.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMomShear2a.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMomShear2a.ForeColor = System.Drawing.Color.Black
        Me.lblMomShear2a.Location = New System.Drawing.Point(8, 663)
        Me.lblMomShear2a.Name = "lblMomShear2a"
        Me.lblMomShear2a.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMomShear2a.Size = New System.Drawing.Size(193, 19)
        Me.lblMomShear2a.TabIndex = 680
        Me.lblMomShear2a.Text = "Mom+Shear Interaction Const - Stg IIa"
        Me.ToolTip1.SetToolTip(Me.lblMomShear2a, "The value of the moment and shear interaction constant due to Stage IIa design loa" &
        "ds is given here.")
        '
        '_txtMomShear1_11
        '
        Me._txtMomShear1_11.AcceptsReturn = True
        Me._txtMomShear1_11.BackColor = System.Drawing.Color.White
        Me._txtMomShear1_11.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMomShear1_11.ForeColor = System.Drawing.Color.Black
        Me._txtMomShear1_11.Location = New System.Drawing.Point(758, 647)
        Me._txtMomShear1_11.MaxLength = 0
        Me._txtMomShear1_11.Multiline = True
        Me._txtMomShear1_11.Name = "_txtMomShear1_11"
        Me._txtMomShear1_11.ReadOnly = True
        Me._txtMomShear1_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMomShear1_11.Size = New System.Drawing.Size(57, 19)
        Me._txtMomShear1_11.TabIndex = 723
        Me._txtMomShear1_11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMomShear1_11, "The value of the moment and shear interaction constant due to Stage I design loads" &
        " is given here.")
        Me._txtMomShear1_11.Visible = False
        '
        '_txtMomShear1_10
        '
        Me._txtMomShear1_10.AcceptsReturn = True
        Me._txtMomShear1_10.BackColor = System.Drawing.Color.White
        Me._txtMomShear1_10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMomShear1_10.ForeColor = System.Drawing.Color.Black
        Me._txtMomShear1_10.Location = New System.Drawing.Point(702, 647)
        Me._txtMomShear1_10.MaxLength = 0
        Me._txtMomShear1_10.Multiline = True
        Me._txtMomShear1_10.Name = "_txtMomShear1_10"
        Me._txtMomShear1_10.ReadOnly = True
        Me._txtMomShear1_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMomShear1_10.Size = New System.Drawing.Size(57, 19)
        Me._txtMomShear1_10.TabIndex = 719
        Me._txtMomShear1_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMomShear1_10, "The value of the moment and shear interaction constant due to Stage I design loads" &
        " is given here.")
        Me._txtMomShear1_10.Visible = False
        '
        '_txtMomShear1_9
        '
        Me._txtMomShear1_9.AcceptsReturn = True
        Me._txtMomShear1_9.BackColor = System.Drawing.Color.White
        Me._txtMomShear1_9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMomShear1_9.ForeColor = System.Drawing.Color.Black
        Me._txtMomShear1_9.Location = New System.Drawing.Point(646, 647)
        Me._txtMomShear1_9.MaxLength = 0
        Me._txtMomShear1_9.Multiline = True
        Me._txtMomShear1_9.Name = "_txtMomShear1_9"
        Me._txtMomShear1_9.ReadOnly = True
        Me._txtMomShear1_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMomShear1_9.Size = New System.Drawing.Size(57, 19)
        Me._txtMomShear1_9.TabIndex = 715
        Me._txtMomShear1_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMomShear1_9, "The value of the moment and shear interaction constant due to Stage I design loads" &
        " is given here.")
        Me._txtMomShear1_9.Visible = False
        '
        '_txtMomShear1_8
        '
        Me._txtMomShear1_8.AcceptsReturn = True
        Me._txtMomShear1_8.BackColor = System.Drawing.Color.White
        Me._txtMomShear1_8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMomShear1_8.ForeColor = System.Drawing.Color.Black
        Me._txtMomShear1_8.Location = New System.Drawing.Point(590, 647)
        Me._txtMomShear1_8.MaxLength = 0
        Me._txtMomShear1_8.Multiline = True
        Me._txtMomShear1_8.Name = "_txtMomShear1_8"
        Me._txtMomShear1_8.ReadOnly = True
        Me._txtMomShear1_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMomShear1_8.Size = New System.Drawing.Size(57, 19)
        Me._txtMomShear1_8.TabIndex = 711
        Me._txtMomShear1_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMomShear1_8, "The value of the moment and shear interaction constant due to Stage I design loads" &
        " is given here.")
        Me._txtMomShear1_8.Visible = False
        '
        '_txtMomShear1_7
        '
        Me._txtMomShear1_7.AcceptsReturn = True
        Me._txtMomShear1_7.BackColor = System.Drawing.Color.White
        Me._txtMomShear1_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMomShear1_7.ForeColor = System.Drawing.Color.Black
        Me._txtMomShear1_7.Location = New System.Drawing.Point(534, 647)
        Me._txtMomShear1_7.MaxLength = 0
        Me._txtMomShear1_7.Multiline = True
        Me._txtMomShear1_7.Name = "_txtMomShear1_7"
        Me._txtMomShear1_7.ReadOnly = True
        Me._txtMomShear1_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMomShear1_7.Size = New System.Drawing.Size(57, 19)
        Me._txtMomShear1_7.TabIndex = 707
        Me._txtMomShear1_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMomShear1_7, "The value of the moment and shear interaction constant due to Stage I design loads" &
        " is given here.")
        Me._txtMomShear1_7.Visible = False
        '
        '_txtMomShear1_6
        '
        Me._txtMomShear1_6.AcceptsReturn = True
        Me._txtMomShear1_6.BackColor = System.Drawing.Color.White
        Me._txtMomShear1_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMomShear1_6.ForeColor = System.Drawing.Color.Black
        Me._txtMomShear1_6.Location = New System.Drawing.Point(478, 647)
        Me._txtMomShear1_6.MaxLength = 0
        Me._txtMomShear1_6.Multiline = True
        Me._txtMomShear1_6.Name = "_txtMomShear1_6"
        Me._txtMomShear1_6.ReadOnly = True
        Me._txtMomShear1_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMomShear1_6.Size = New System.Drawing.Size(57, 19)
        Me._txtMomShear1_6.TabIndex = 703
        Me._txtMomShear1_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMomShear1_6, "The value of the moment and shear interaction constant due to Stage I design loads" &
        " is given here.")
        Me._txtMomShear1_6.Visible = False
        '
        '_txtMomShear1_5
        '
        Me._txtMomShear1_5.AcceptsReturn = True
        Me._txtMomShear1_5.BackColor = System.Drawing.Color.White
        Me._txtMomShear1_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMomShear1_5.ForeColor = System.Drawing.Color.Black
        Me._txtMomShear1_5.Location = New System.Drawing.Point(422, 647)
        Me._txtMomShear1_5.MaxLength = 0
        Me._txtMomShear1_5.Multiline = True
        Me._txtMomShear1_5.Name = "_txtMomShear1_5"
        Me._txtMomShear1_5.ReadOnly = True
        Me._txtMomShear1_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMomShear1_5.Size = New System.Drawing.Size(57, 19)
        Me._txtMomShear1_5.TabIndex = 699
        Me._txtMomShear1_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMomShear1_5, "The value of the moment and shear interaction constant due to Stage I design loads" &
        " is given here.")
        Me._txtMomShear1_5.Visible = False
        '
        '_txtMomShear1_4
        '
        Me._txtMomShear1_4.AcceptsReturn = True
        Me._txtMomShear1_4.BackColor = System.Drawing.Color.White
        Me._txtMomShear1_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMomShear1_4.ForeColor = System.Drawing.Color.Black
        Me._txtMomShear1_4.Location = New System.Drawing.Point(366, 647)
        Me._txtMomShear1_4.MaxLength = 0
        Me._txtMomShear1_4.Multiline = True
        Me._txtMomShear1_4.Name = "_txtMomShear1_4"
        Me._txtMomShear1_4.ReadOnly = True
        Me._txtMomShear1_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMomShear1_4.Size = New System.Drawing.Size(57, 19)
        Me._txtMomShear1_4.TabIndex = 695
        Me._txtMomShear1_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMomShear1_4, "The value of the moment and shear interaction constant due to Stage I design loads" &
        " is given here.")
        Me._txtMomShear1_4.Visible = False
        '
        '_txtMomShear1_3
        '
        Me._txtMomShear1_3.AcceptsReturn = True
        Me._txtMomShear1_3.BackColor = System.Drawing.Color.White
        Me._txtMomShear1_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMomShear1_3.ForeColor = System.Drawing.Color.Black
        Me._txtMomShear1_3.Location = New System.Drawing.Point(310, 647)
        Me._txtMomShear1_3.MaxLength = 0
        Me._txtMomShear1_3.Multiline = True
        Me._txtMomShear1_3.Name = "_txtMomShear1_3"
        Me._txtMomShear1_3.ReadOnly = True
        Me._txtMomShear1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMomShear1_3.Size = New System.Drawing.Size(57, 19)
        Me._txtMomShear1_3.TabIndex = 691
        Me._txtMomShear1_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMomShear1_3, "The value of the moment and shear interaction constant due to Stage I design loads" &
        " is given here.")
        Me._txtMomShear1_3.Visible = False
        '
        '_txtMomShear1_2
        '
        Me._txtMomShear1_2.AcceptsReturn = True
        Me._txtMomShear1_2.BackColor = System.Drawing.Color.White
        Me._txtMomShear1_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMomShear1_2.ForeColor = System.Drawing.Color.Black
        Me._txtMomShear1_2.Location = New System.Drawing.Point(254, 647)
        Me._txtMomShear1_2.MaxLength = 0
        Me._txtMomShear1_2.Multiline = True
        Me._txtMomShear1_2.Name = "_txtMomShear1_2"
        Me._txtMomShear1_2.ReadOnly = True
        Me._txtMomShear1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMomShear1_2.Size = New System.Drawing.Size(57, 19)
        Me._txtMomShear1_2.TabIndex = 687
        Me._txtMomShear1_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMomShear1_2, "The value of the moment and shear interaction constant due to Stage I design loads" &
        " is given here.")
        Me._txtMomShear1_2.Visible = False
        '
        '_txtMomShear1_1
        '
        Me._txtMomShear1_1.AcceptsReturn = True
        Me._txtMomShear1_1.BackColor = System.Drawing.Color.White
        Me._txtMomShear1_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMomShear1_1.ForeColor = System.Drawing.Color.Black
        Me._txtMomShear1_1.Location = New System.Drawing.Point(198, 647)
        Me._txtMomShear1_1.MaxLength = 0
        Me._txtMomShear1_1.Multiline = True
        Me._txtMomShear1_1.Name = "_txtMomShear1_1"
        Me._txtMomShear1_1.ReadOnly = True
        Me._txtMomShear1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMomShear1_1.Size = New System.Drawing.Size(57, 19)
        Me._txtMomShear1_1.TabIndex = 683
        Me._txtMomShear1_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMomShear1_1, "The value of the moment and shear interaction constant due to Stage I design loads" &
        " is given here.")
        '
        'lblMomShear
        '
        Me.lblMomShear.BackColor = System.Drawing.Color.Transparent
        Me.lblMomShear.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMomShear.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMomShear.ForeColor = System.Drawing.Color.Black
        Me.lblMomShear.Location = New System.Drawing.Point(8, 647)
        Me.lblMomShear.Name = "lblMomShear"
        Me.lblMomShear.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMomShear.Size = New System.Drawing.Size(193, 19)
        Me.lblMomShear.TabIndex = 679
        Me.lblMomShear.Text = "Mom+Shear Interaction Const - Stg I"
        Me.ToolTip1.SetToolTip(Me.lblMomShear, "The value of the moment and shear interaction constant due to Stage I design loads" &
        " is given here.")
        '
        'BacktoFmwkInput
        '
        Me.BacktoFmwkInput.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.BacktoFmwkInput.Location = New System.Drawing.Point(7, 717)
        Me.BacktoFmwkInput.Name = "BacktoFmwkInput"
        Me.BacktoFmwkInput.Size = New System.Drawing.Size(126, 22)
        Me.BacktoFmwkInput.TabIndex = 727
        Me.BacktoFmwkInput.Text = "<< Formwork Input "
        Me.ToolTip1.SetToolTip(Me.BacktoFmwkInput, "Click to go back to formwork input page")
        Me.BacktoFmwkInput.UseVisualStyleBackColor = False
        '
        'BackToAnalysis
        '
        Me.BackToAnalysis.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.BackToAnalysis.Location = New System.Drawing.Point(139, 717)
        Me.BackToAnalysis.Name = "BackToAnalysis"
        Me.BackToAnalysis.Size = New System.Drawing.Size(126, 22)
        Me.BackToAnalysis.TabIndex = 728
        Me.BackToAnalysis.Text = "<< Formwork Analysis"
        Me.ToolTip1.SetToolTip(Me.BackToAnalysis, "Click to go back to formwork analysis page")
        Me.BackToAnalysis.UseVisualStyleBackColor = False
        '
        'PrevBlock
        '
        Me.PrevBlock.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.PrevBlock.Location = New System.Drawing.Point(488, 717)
        Me.PrevBlock.Name = "PrevBlock"
        Me.PrevBlock.Size = New System.Drawing.Size(152, 22)
        Me.PrevBlock.TabIndex = 729
        Me.PrevBlock.Text = "< Previous Block of spans"
        Me.ToolTip1.SetToolTip(Me.PrevBlock, "Click to go back to results of previous block of spans")
        Me.PrevBlock.UseVisualStyleBackColor = False
        Me.PrevBlock.Visible = False
        '
        'NextBlock
        '
        Me.NextBlock.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.NextBlock.Location = New System.Drawing.Point(646, 717)
        Me.NextBlock.Name = "NextBlock"
        Me.NextBlock.Size = New System.Drawing.Size(150, 22)
        Me.NextBlock.TabIndex = 730
        Me.NextBlock.Text = "Next Block of spans >"
        Me.ToolTip1.SetToolTip(Me.NextBlock, "Click to go back to results of next block of spans")
        Me.NextBlock.UseVisualStyleBackColor = False
        Me.NextBlock.Visible = False
        '
        '_txtMomReacCap2_11
        '
        Me._txtMomReacCap2_11.AcceptsReturn = True
        Me._txtMomReacCap2_11.BackColor = System.Drawing.Color.White
        Me._txtMomReacCap2_11.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMomReacCap2_11.ForeColor = System.Drawing.Color.Black
        Me._txtMomReacCap2_11.Location = New System.Drawing.Point(758, 574)
        Me._txtMomReacCap2_11.MaxLength = 0
        Me._txtMomReacCap2_11.Multiline = True
        Me._txtMomReacCap2_11.Name = "_txtMomReacCap2_11"
        Me._txtMomReacCap2_11.ReadOnly = True
        Me._txtMomReacCap2_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMomReacCap2_11.Size = New System.Drawing.Size(57, 19)
        Me._txtMomReacCap2_11.TabIndex = 742
        Me._txtMomReacCap2_11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMomReacCap2_11, "The maximum moment and reaction interaction constant is given here.")
        Me._txtMomReacCap2_11.Visible = False
        '
        '_txtMomReacCap2_10
        '
        Me._txtMomReacCap2_10.AcceptsReturn = True
        Me._txtMomReacCap2_10.BackColor = System.Drawing.Color.White
        Me._txtMomReacCap2_10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMomReacCap2_10.ForeColor = System.Drawing.Color.Black
        Me._txtMomReacCap2_10.Location = New System.Drawing.Point(702, 574)
        Me._txtMomReacCap2_10.MaxLength = 0
        Me._txtMomReacCap2_10.Multiline = True
        Me._txtMomReacCap2_10.Name = "_txtMomReacCap2_10"
        Me._txtMomReacCap2_10.ReadOnly = True
        Me._txtMomReacCap2_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMomReacCap2_10.Size = New System.Drawing.Size(57, 19)
        Me._txtMomReacCap2_10.TabIndex = 741
        Me._txtMomReacCap2_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMomReacCap2_10, "The maximum moment and reaction interaction constant is given here.")
        Me._txtMomReacCap2_10.Visible = False
        '
        '_txtMomReacCap2_9
        '
        Me._txtMomReacCap2_9.AcceptsReturn = True
        Me._txtMomReacCap2_9.BackColor = System.Drawing.Color.White
        Me._txtMomReacCap2_9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMomReacCap2_9.ForeColor = System.Drawing.Color.Black
        Me._txtMomReacCap2_9.Location = New System.Drawing.Point(646, 574)
        Me._txtMomReacCap2_9.MaxLength = 0
        Me._txtMomReacCap2_9.Multiline = True
        Me._txtMomReacCap2_9.Name = "_txtMomReacCap2_9"
        Me._txtMomReacCap2_9.ReadOnly = True
        Me._txtMomReacCap2_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMomReacCap2_9.Size = New System.Drawing.Size(57, 19)
        Me._txtMomReacCap2_9.TabIndex = 740
        Me._txtMomReacCap2_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMomReacCap2_9, "The maximum moment and reaction interaction constant is given here.")
        Me._txtMomReacCap2_9.Visible = False
        '
        '_txtMomReacCap2_8
        '
        Me._txtMomReacCap2_8.AcceptsReturn = True
        Me._txtMomReacCap2_8.BackColor = System.Drawing.Color.White
        Me._txtMomReacCap2_8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMomReacCap2_8.ForeColor = System.Drawing.Color.Black
        Me._txtMomReacCap2_8.Location = New System.Drawing.Point(590, 574)
        Me._txtMomReacCap2_8.MaxLength = 0
        Me._txtMomReacCap2_8.Multiline = True
        Me._txtMomReacCap2_8.Name = "_txtMomReacCap2_8"
        Me._txtMomReacCap2_8.ReadOnly = True
        Me._txtMomReacCap2_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMomReacCap2_8.Size = New System.Drawing.Size(57, 19)
        Me._txtMomReacCap2_8.TabIndex = 739
        Me._txtMomReacCap2_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMomReacCap2_8, "The maximum moment and reaction interaction constant is given here.")
        Me._txtMomReacCap2_8.Visible = False
        '
        '_txtMomReacCap2_7
        '
        Me._txtMomReacCap2_7.AcceptsReturn = True
        Me._txtMomReacCap2_7.BackColor = System.Drawing.Color.White
        Me._txtMomReacCap2_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMomReacCap2_7.ForeColor = System.Drawing.Color.Black
        Me._txtMomReacCap2_7.Location = New System.Drawing.Point(534, 574)
        Me._txtMomReacCap2_7.MaxLength = 0
        Me._txtMomReacCap2_7.Multiline = True
        Me._txtMomReacCap2_7.Name = "_txtMomReacCap2_7"
        Me._txtMomReacCap2_7.ReadOnly = True
        Me._txtMomReacCap2_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMomReacCap2_7.Size = New System.Drawing.Size(57, 19)
        Me._txtMomReacCap2_7.TabIndex = 738
        Me._txtMomReacCap2_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMomReacCap2_7, "The maximum moment and reaction interaction constant is given here.")
        Me._txtMomReacCap2_7.Visible = False
        '
        '_txtMomReacCap2_6
        '
        Me._txtMomReacCap2_6.AcceptsReturn = True
        Me._txtMomReacCap2_6.BackColor = System.Drawing.Color.White
        Me._txtMomReacCap2_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMomReacCap2_6.ForeColor = System.Drawing.Color.Black
        Me._txtMomReacCap2_6.Location = New System.Drawing.Point(478, 574)
        Me._txtMomReacCap2_6.MaxLength = 0
        Me._txtMomReacCap2_6.Multiline = True
        Me._txtMomReacCap2_6.Name = "_txtMomReacCap2_6"
        Me._txtMomReacCap2_6.ReadOnly = True
        Me._txtMomReacCap2_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMomReacCap2_6.Size = New System.Drawing.Size(57, 19)
        Me._txtMomReacCap2_6.TabIndex = 737
        Me._txtMomReacCap2_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMomReacCap2_6, "The maximum moment and reaction interaction constant is given here.")
        Me._txtMomReacCap2_6.Visible = False
        '
        '_txtMomReacCap2_5
        '
        Me._txtMomReacCap2_5.AcceptsReturn = True
        Me._txtMomReacCap2_5.BackColor = System.Drawing.Color.White
        Me._txtMomReacCap2_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMomReacCap2_5.ForeColor = System.Drawing.Color.Black
        Me._txtMomReacCap2_5.Location = New System.Drawing.Point(422, 574)
        Me._txtMomReacCap2_5.MaxLength = 0
        Me._txtMomReacCap2_5.Multiline = True
        Me._txtMomReacCap2_5.Name = "_txtMomReacCap2_5"
        Me._txtMomReacCap2_5.ReadOnly = True
        Me._txtMomReacCap2_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMomReacCap2_5.Size = New System.Drawing.Size(57, 19)
        Me._txtMomReacCap2_5.TabIndex = 736
        Me._txtMomReacCap2_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMomReacCap2_5, "The maximum moment and reaction interaction constant is given here.")
        Me._txtMomReacCap2_5.Visible = False
        '
        '_txtMomReacCap2_4
        '
        Me._txtMomReacCap2_4.AcceptsReturn = True
        Me._txtMomReacCap2_4.BackColor = System.Drawing.Color.White
        Me._txtMomReacCap2_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMomReacCap2_4.ForeColor = System.Drawing.Color.Black
        Me._txtMomReacCap2_4.Location = New System.Drawing.Point(366, 574)
        Me._txtMomReacCap2_4.MaxLength = 0
        Me._txtMomReacCap2_4.Multiline = True
        Me._txtMomReacCap2_4.Name = "_txtMomReacCap2_4"
        Me._txtMomReacCap2_4.ReadOnly = True
        Me._txtMomReacCap2_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMomReacCap2_4.Size = New System.Drawing.Size(57, 19)
        Me._txtMomReacCap2_4.TabIndex = 735
        Me._txtMomReacCap2_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMomReacCap2_4, "The maximum moment and reaction interaction constant is given here.")
        Me._txtMomReacCap2_4.Visible = False
        '
        '_txtMomReacCap2_3
        '
        Me._txtMomReacCap2_3.AcceptsReturn = True
        Me._txtMomReacCap2_3.BackColor = System.Drawing.Color.White
        Me._txtMomReacCap2_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMomReacCap2_3.ForeColor = System.Drawing.Color.Black
        Me._txtMomReacCap2_3.Location = New System.Drawing.Point(310, 574)
        Me._txtMomReacCap2_3.MaxLength = 0
        Me._txtMomReacCap2_3.Multiline = True
        Me._txtMomReacCap2_3.Name = "_txtMomReacCap2_3"
        Me._txtMomReacCap2_3.ReadOnly = True
        Me._txtMomReacCap2_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMomReacCap2_3.Size = New System.Drawing.Size(57, 19)
        Me._txtMomReacCap2_3.TabIndex = 734
        Me._txtMomReacCap2_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMomReacCap2_3, "The maximum moment and reaction interaction constant is given here.")
        Me._txtMomReacCap2_3.Visible = False
        '
        '_txtMomReacCap2_2
        '
        Me._txtMomReacCap2_2.AcceptsReturn = True
        Me._txtMomReacCap2_2.BackColor = System.Drawing.Color.White
        Me._txtMomReacCap2_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMomReacCap2_2.ForeColor = System.Drawing.Color.Black
        Me._txtMomReacCap2_2.Location = New System.Drawing.Point(254, 574)
        Me._txtMomReacCap2_2.MaxLength = 0
        Me._txtMomReacCap2_2.Multiline = True
        Me._txtMomReacCap2_2.Name = "_txtMomReacCap2_2"
        Me._txtMomReacCap2_2.ReadOnly = True
        Me._txtMomReacCap2_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMomReacCap2_2.Size = New System.Drawing.Size(57, 19)
        Me._txtMomReacCap2_2.TabIndex = 733
        Me._txtMomReacCap2_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMomReacCap2_2, "The maximum moment and reaction interaction constant is given here.")
        Me._txtMomReacCap2_2.Visible = False
        '
        '_txtMomReacCap2_1
        '
        Me._txtMomReacCap2_1.AcceptsReturn = True
        Me._txtMomReacCap2_1.BackColor = System.Drawing.Color.White
        Me._txtMomReacCap2_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMomReacCap2_1.ForeColor = System.Drawing.Color.Black
        Me._txtMomReacCap2_1.Location = New System.Drawing.Point(198, 574)
        Me._txtMomReacCap2_1.MaxLength = 0
        Me._txtMomReacCap2_1.Multiline = True
        Me._txtMomReacCap2_1.Name = "_txtMomReacCap2_1"
        Me._txtMomReacCap2_1.ReadOnly = True
        Me._txtMomReacCap2_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMomReacCap2_1.Size = New System.Drawing.Size(57, 19)
        Me._txtMomReacCap2_1.TabIndex = 732
        Me._txtMomReacCap2_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMomReacCap2_1, "The maximum moment and reaction interaction constant is given here.")
        '
        'lblMaxMomReac2
        '
        Me.lblMaxMomReac2.BackColor = System.Drawing.Color.Transparent
        Me.lblMaxMomReac2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMaxMomReac2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMaxMomReac2.ForeColor = System.Drawing.Color.Black
        Me.lblMaxMomReac2.Location = New System.Drawing.Point(8, 574)
        Me.lblMaxMomReac2.Name = "lblMaxMomReac2"
        Me.lblMaxMomReac2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMaxMomReac2.Size = New System.Drawing.Size(193, 19)
        Me.lblMaxMomReac2.TabIndex = 731
        Me.lblMaxMomReac2.Text = "Max Interaction Constant - Stg II"
        Me.ToolTip1.SetToolTip(Me.lblMaxMomReac2, "The maximum moment and reaction interaction constant is given here.")
        '
        '_txtReactCap2_11
        '
        Me._txtReactCap2_11.AcceptsReturn = True
        Me._txtReactCap2_11.BackColor = System.Drawing.Color.White
        Me._txtReactCap2_11.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtReactCap2_11.ForeColor = System.Drawing.Color.Black
        Me._txtReactCap2_11.Location = New System.Drawing.Point(758, 487)
        Me._txtReactCap2_11.MaxLength = 0
        Me._txtReactCap2_11.Multiline = True
        Me._txtReactCap2_11.Name = "_txtReactCap2_11"
        Me._txtReactCap2_11.ReadOnly = True
        Me._txtReactCap2_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtReactCap2_11.Size = New System.Drawing.Size(57, 19)
        Me._txtReactCap2_11.TabIndex = 754
        Me._txtReactCap2_11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtReactCap2_11, "The maximum reaction capacity based on bearing width is given here.")
        Me._txtReactCap2_11.Visible = False
        '
        '_txtReactCap2_10
        '
        Me._txtReactCap2_10.AcceptsReturn = True
        Me._txtReactCap2_10.BackColor = System.Drawing.Color.White
        Me._txtReactCap2_10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtReactCap2_10.ForeColor = System.Drawing.Color.Black
        Me._txtReactCap2_10.Location = New System.Drawing.Point(702, 487)
        Me._txtReactCap2_10.MaxLength = 0
        Me._txtReactCap2_10.Multiline = True
        Me._txtReactCap2_10.Name = "_txtReactCap2_10"
        Me._txtReactCap2_10.ReadOnly = True
        Me._txtReactCap2_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtReactCap2_10.Size = New System.Drawing.Size(57, 19)
        Me._txtReactCap2_10.TabIndex = 753
        Me._txtReactCap2_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtReactCap2_10, "The maximum reaction capacity based on bearing width is given here.")
        Me._txtReactCap2_10.Visible = False
        '
        '_txtReactCap2_9
        '
        Me._txtReactCap2_9.AcceptsReturn = True
        Me._txtReactCap2_9.BackColor = System.Drawing.Color.White
        Me._txtReactCap2_9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtReactCap2_9.ForeColor = System.Drawing.Color.Black
        Me._txtReactCap2_9.Location = New System.Drawing.Point(646, 487)
        Me._txtReactCap2_9.MaxLength = 0
        Me._txtReactCap2_9.Multiline = True
        Me._txtReactCap2_9.Name = "_txtReactCap2_9"
        Me._txtReactCap2_9.ReadOnly = True
        Me._txtReactCap2_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtReactCap2_9.Size = New System.Drawing.Size(57, 19)
    End Sub
End Class
