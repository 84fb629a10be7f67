Partial Class FormworkDesign
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart5()
        Me._txtNegMomCap2_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtNegMomCap2_3, "The negative moment capacity of the deck for Stage II is given here.")
        Me._txtNegMomCap2_3.Visible = False
        Me._txtNegMomCap2_2.AcceptsReturn = True
        Me._txtNegMomCap2_2.BackColor = System.Drawing.Color.White
        Me._txtNegMomCap2_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtNegMomCap2_2.ForeColor = System.Drawing.Color.Black
        Me._txtNegMomCap2_2.Location = New System.Drawing.Point(254, 400)
        Me._txtNegMomCap2_2.MaxLength = 0
        Me._txtNegMomCap2_2.Multiline = True
        Me._txtNegMomCap2_2.Name = "_txtNegMomCap2_2"
        Me._txtNegMomCap2_2.ReadOnly = True
        Me._txtNegMomCap2_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtNegMomCap2_2.Size = New System.Drawing.Size(57, 19)
        Me._txtNegMomCap2_2.TabIndex = 621
        Me._txtNegMomCap2_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtNegMomCap2_2, "The negative moment capacity of the deck for Stage II is given here.")
        Me._txtNegMomCap2_2.Visible = False
        Me._txtNegMomCap2_1.AcceptsReturn = True
        Me._txtNegMomCap2_1.BackColor = System.Drawing.Color.White
        Me._txtNegMomCap2_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtNegMomCap2_1.ForeColor = System.Drawing.Color.Black
        Me._txtNegMomCap2_1.Location = New System.Drawing.Point(198, 400)
        Me._txtNegMomCap2_1.MaxLength = 0
        Me._txtNegMomCap2_1.Multiline = True
        Me._txtNegMomCap2_1.Name = "_txtNegMomCap2_1"
        Me._txtNegMomCap2_1.ReadOnly = True
        Me._txtNegMomCap2_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtNegMomCap2_1.Size = New System.Drawing.Size(57, 19)
        Me._txtNegMomCap2_1.TabIndex = 620
        Me._txtNegMomCap2_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtNegMomCap2_1, "The negative moment capacity of the deck for Stage II is given here.")
        Me.lblNegMomCap2.BackColor = System.Drawing.Color.Transparent
        Me.lblNegMomCap2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblNegMomCap2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNegMomCap2.ForeColor = System.Drawing.Color.Black
        Me.lblNegMomCap2.Location = New System.Drawing.Point(8, 400)
        Me.lblNegMomCap2.Name = "lblNegMomCap2"
        Me.lblNegMomCap2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNegMomCap2.Size = New System.Drawing.Size(193, 19)
        Me.lblNegMomCap2.TabIndex = 619
        Me.lblNegMomCap2.Text = "Neg Moment Capacity (kNm) - Stg II"
        Me.ToolTip1.SetToolTip(Me.lblNegMomCap2, "The negative moment capacity of the deck for Stage II is given here.")
        Me.lblNegMomCap1.BackColor = System.Drawing.Color.Transparent
        Me.lblNegMomCap1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblNegMomCap1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNegMomCap1.ForeColor = System.Drawing.Color.Black
        Me.lblNegMomCap1.Location = New System.Drawing.Point(8, 383)
        Me.lblNegMomCap1.Name = "lblNegMomCap1"
        Me.lblNegMomCap1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNegMomCap1.Size = New System.Drawing.Size(193, 19)
        Me.lblNegMomCap1.TabIndex = 596
        Me.lblNegMomCap1.Text = "Neg Moment Capacity (kNm)"
        Me.ToolTip1.SetToolTip(Me.lblNegMomCap1, "The negative moment capacity of the deck is given here.")
        Me.lblNegMom2b.BackColor = System.Drawing.Color.Transparent
        Me.lblNegMom2b.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblNegMom2b.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNegMom2b.ForeColor = System.Drawing.Color.Black
        Me.lblNegMom2b.Location = New System.Drawing.Point(8, 367)
        Me.lblNegMom2b.Name = "lblNegMom2b"
        Me.lblNegMom2b.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNegMom2b.Size = New System.Drawing.Size(193, 19)
        Me.lblNegMom2b.TabIndex = 595
        Me.lblNegMom2b.Text = "Max Negative Moment (kNm) - Stg IIb"
        Me.ToolTip1.SetToolTip(Me.lblNegMom2b, "The maximum negative moment at supports due to Stage IIb design loads is given he" &
        "re.")
        Me._txtMomReacCap1_11.AcceptsReturn = True
        Me._txtMomReacCap1_11.BackColor = System.Drawing.Color.White
        Me._txtMomReacCap1_11.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMomReacCap1_11.ForeColor = System.Drawing.Color.Black
        Me._txtMomReacCap1_11.Location = New System.Drawing.Point(758, 558)
        Me._txtMomReacCap1_11.MaxLength = 0
        Me._txtMomReacCap1_11.Multiline = True
        Me._txtMomReacCap1_11.Name = "_txtMomReacCap1_11"
        Me._txtMomReacCap1_11.ReadOnly = True
        Me._txtMomReacCap1_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMomReacCap1_11.Size = New System.Drawing.Size(57, 19)
        Me._txtMomReacCap1_11.TabIndex = 678
        Me._txtMomReacCap1_11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMomReacCap1_11, "The maximum moment and reaction interaction constant is given here.")
        Me._txtMomReacCap1_11.Visible = False
        Me._txtMomReacCap1_10.AcceptsReturn = True
        Me._txtMomReacCap1_10.BackColor = System.Drawing.Color.White
        Me._txtMomReacCap1_10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMomReacCap1_10.ForeColor = System.Drawing.Color.Black
        Me._txtMomReacCap1_10.Location = New System.Drawing.Point(702, 558)
        Me._txtMomReacCap1_10.MaxLength = 0
        Me._txtMomReacCap1_10.Multiline = True
        Me._txtMomReacCap1_10.Name = "_txtMomReacCap1_10"
        Me._txtMomReacCap1_10.ReadOnly = True
        Me._txtMomReacCap1_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMomReacCap1_10.Size = New System.Drawing.Size(57, 19)
        Me._txtMomReacCap1_10.TabIndex = 674
        Me._txtMomReacCap1_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMomReacCap1_10, "The maximum moment and reaction interaction constant is given here.")
        Me._txtMomReacCap1_10.Visible = False
        Me._txtMomReacCap1_9.AcceptsReturn = True
        Me._txtMomReacCap1_9.BackColor = System.Drawing.Color.White
        Me._txtMomReacCap1_9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMomReacCap1_9.ForeColor = System.Drawing.Color.Black
        Me._txtMomReacCap1_9.Location = New System.Drawing.Point(646, 558)
        Me._txtMomReacCap1_9.MaxLength = 0
        Me._txtMomReacCap1_9.Multiline = True
        Me._txtMomReacCap1_9.Name = "_txtMomReacCap1_9"
        Me._txtMomReacCap1_9.ReadOnly = True
        Me._txtMomReacCap1_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMomReacCap1_9.Size = New System.Drawing.Size(57, 19)
        Me._txtMomReacCap1_9.TabIndex = 670
        Me._txtMomReacCap1_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMomReacCap1_9, "The maximum moment and reaction interaction constant is given here.")
        Me._txtMomReacCap1_9.Visible = False
        Me._txtMomReacCap1_8.AcceptsReturn = True
        Me._txtMomReacCap1_8.BackColor = System.Drawing.Color.White
        Me._txtMomReacCap1_8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMomReacCap1_8.ForeColor = System.Drawing.Color.Black
        Me._txtMomReacCap1_8.Location = New System.Drawing.Point(590, 558)
        Me._txtMomReacCap1_8.MaxLength = 0
        Me._txtMomReacCap1_8.Multiline = True
        Me._txtMomReacCap1_8.Name = "_txtMomReacCap1_8"
        Me._txtMomReacCap1_8.ReadOnly = True
        Me._txtMomReacCap1_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMomReacCap1_8.Size = New System.Drawing.Size(57, 19)
        Me._txtMomReacCap1_8.TabIndex = 666
        Me._txtMomReacCap1_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMomReacCap1_8, "The maximum moment and reaction interaction constant is given here.")
        Me._txtMomReacCap1_8.Visible = False
        Me._txtMomReacCap1_7.AcceptsReturn = True
        Me._txtMomReacCap1_7.BackColor = System.Drawing.Color.White
        Me._txtMomReacCap1_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMomReacCap1_7.ForeColor = System.Drawing.Color.Black
        Me._txtMomReacCap1_7.Location = New System.Drawing.Point(534, 558)
        Me._txtMomReacCap1_7.MaxLength = 0
        Me._txtMomReacCap1_7.Multiline = True
        Me._txtMomReacCap1_7.Name = "_txtMomReacCap1_7"
        Me._txtMomReacCap1_7.ReadOnly = True
        Me._txtMomReacCap1_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMomReacCap1_7.Size = New System.Drawing.Size(57, 19)
        Me._txtMomReacCap1_7.TabIndex = 662
        Me._txtMomReacCap1_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMomReacCap1_7, "The maximum moment and reaction interaction constant is given here.")
        Me._txtMomReacCap1_7.Visible = False
        Me._txtMomReacCap1_6.AcceptsReturn = True
        Me._txtMomReacCap1_6.BackColor = System.Drawing.Color.White
        Me._txtMomReacCap1_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMomReacCap1_6.ForeColor = System.Drawing.Color.Black
        Me._txtMomReacCap1_6.Location = New System.Drawing.Point(478, 558)
        Me._txtMomReacCap1_6.MaxLength = 0
        Me._txtMomReacCap1_6.Multiline = True
        Me._txtMomReacCap1_6.Name = "_txtMomReacCap1_6"
        Me._txtMomReacCap1_6.ReadOnly = True
        Me._txtMomReacCap1_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMomReacCap1_6.Size = New System.Drawing.Size(57, 19)
        Me._txtMomReacCap1_6.TabIndex = 658
        Me._txtMomReacCap1_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMomReacCap1_6, "The maximum moment and reaction interaction constant is given here.")
        Me._txtMomReacCap1_6.Visible = False
        Me._txtMomReacCap1_5.AcceptsReturn = True
        Me._txtMomReacCap1_5.BackColor = System.Drawing.Color.White
        Me._txtMomReacCap1_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMomReacCap1_5.ForeColor = System.Drawing.Color.Black
        Me._txtMomReacCap1_5.Location = New System.Drawing.Point(422, 558)
        Me._txtMomReacCap1_5.MaxLength = 0
        Me._txtMomReacCap1_5.Multiline = True
        Me._txtMomReacCap1_5.Name = "_txtMomReacCap1_5"
        Me._txtMomReacCap1_5.ReadOnly = True
        Me._txtMomReacCap1_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMomReacCap1_5.Size = New System.Drawing.Size(57, 19)
        Me._txtMomReacCap1_5.TabIndex = 654
        Me._txtMomReacCap1_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMomReacCap1_5, "The maximum moment and reaction interaction constant is given here.")
        Me._txtMomReacCap1_5.Visible = False
        Me._txtMomReacCap1_4.AcceptsReturn = True
        Me._txtMomReacCap1_4.BackColor = System.Drawing.Color.White
        Me._txtMomReacCap1_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMomReacCap1_4.ForeColor = System.Drawing.Color.Black
        Me._txtMomReacCap1_4.Location = New System.Drawing.Point(366, 558)
        Me._txtMomReacCap1_4.MaxLength = 0
        Me._txtMomReacCap1_4.Multiline = True
        Me._txtMomReacCap1_4.Name = "_txtMomReacCap1_4"
        Me._txtMomReacCap1_4.ReadOnly = True
        Me._txtMomReacCap1_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMomReacCap1_4.Size = New System.Drawing.Size(57, 19)
        Me._txtMomReacCap1_4.TabIndex = 650
        Me._txtMomReacCap1_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMomReacCap1_4, "The maximum moment and reaction interaction constant is given here.")
        Me._txtMomReacCap1_4.Visible = False
        Me._txtMomReacCap1_3.AcceptsReturn = True
        Me._txtMomReacCap1_3.BackColor = System.Drawing.Color.White
        Me._txtMomReacCap1_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMomReacCap1_3.ForeColor = System.Drawing.Color.Black
        Me._txtMomReacCap1_3.Location = New System.Drawing.Point(310, 558)
        Me._txtMomReacCap1_3.MaxLength = 0
        Me._txtMomReacCap1_3.Multiline = True
        Me._txtMomReacCap1_3.Name = "_txtMomReacCap1_3"
        Me._txtMomReacCap1_3.ReadOnly = True
        Me._txtMomReacCap1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMomReacCap1_3.Size = New System.Drawing.Size(57, 19)
        Me._txtMomReacCap1_3.TabIndex = 646
        Me._txtMomReacCap1_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMomReacCap1_3, "The maximum moment and reaction interaction constant is given here.")
        Me._txtMomReacCap1_3.Visible = False
        Me._txtMomReacCap1_2.AcceptsReturn = True
        Me._txtMomReacCap1_2.BackColor = System.Drawing.Color.White
        Me._txtMomReacCap1_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMomReacCap1_2.ForeColor = System.Drawing.Color.Black
        Me._txtMomReacCap1_2.Location = New System.Drawing.Point(254, 558)
        Me._txtMomReacCap1_2.MaxLength = 0
        Me._txtMomReacCap1_2.Multiline = True
        Me._txtMomReacCap1_2.Name = "_txtMomReacCap1_2"
        Me._txtMomReacCap1_2.ReadOnly = True
        Me._txtMomReacCap1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMomReacCap1_2.Size = New System.Drawing.Size(57, 19)
        Me._txtMomReacCap1_2.TabIndex = 642
        Me._txtMomReacCap1_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMomReacCap1_2, "The maximum moment and reaction interaction constant is given here.")
        Me._txtMomReacCap1_2.Visible = False
        Me._txtMomReacCap1_1.AcceptsReturn = True
        Me._txtMomReacCap1_1.BackColor = System.Drawing.Color.White
        Me._txtMomReacCap1_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMomReacCap1_1.ForeColor = System.Drawing.Color.Black
        Me._txtMomReacCap1_1.Location = New System.Drawing.Point(198, 558)
        Me._txtMomReacCap1_1.MaxLength = 0
        Me._txtMomReacCap1_1.Multiline = True
        Me._txtMomReacCap1_1.Name = "_txtMomReacCap1_1"
        Me._txtMomReacCap1_1.ReadOnly = True
        Me._txtMomReacCap1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMomReacCap1_1.Size = New System.Drawing.Size(57, 19)
        Me._txtMomReacCap1_1.TabIndex = 638
        Me._txtMomReacCap1_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMomReacCap1_1, "The maximum moment and reaction interaction constant is given here.")
        Me.lblMaxMomReac.BackColor = System.Drawing.Color.Transparent
        Me.lblMaxMomReac.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMaxMomReac.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMaxMomReac.ForeColor = System.Drawing.Color.Black
        Me.lblMaxMomReac.Location = New System.Drawing.Point(8, 558)
        Me.lblMaxMomReac.Name = "lblMaxMomReac"
        Me.lblMaxMomReac.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMaxMomReac.Size = New System.Drawing.Size(193, 19)
        Me.lblMaxMomReac.TabIndex = 634
        Me.lblMaxMomReac.Text = "Max Interaction Constant"
        Me.ToolTip1.SetToolTip(Me.lblMaxMomReac, "The maximum moment and reaction interaction constant is given here.")
        Me._txtMomReac2b_11.AcceptsReturn = True
        Me._txtMomReac2b_11.BackColor = System.Drawing.Color.White
        Me._txtMomReac2b_11.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMomReac2b_11.ForeColor = System.Drawing.Color.Black
        Me._txtMomReac2b_11.Location = New System.Drawing.Point(758, 542)
        Me._txtMomReac2b_11.MaxLength = 0
        Me._txtMomReac2b_11.Multiline = True
        Me._txtMomReac2b_11.Name = "_txtMomReac2b_11"
        Me._txtMomReac2b_11.ReadOnly = True
        Me._txtMomReac2b_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMomReac2b_11.Size = New System.Drawing.Size(57, 19)
        Me._txtMomReac2b_11.TabIndex = 677
        Me._txtMomReac2b_11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMomReac2b_11, "The value of the moment and reaction interaction constant for Stage IIb is given " &
        "here.")
        Me._txtMomReac2b_11.Visible = False
        Me._txtMomReac2b_10.AcceptsReturn = True
        Me._txtMomReac2b_10.BackColor = System.Drawing.Color.White
        Me._txtMomReac2b_10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMomReac2b_10.ForeColor = System.Drawing.Color.Black
        Me._txtMomReac2b_10.Location = New System.Drawing.Point(702, 542)
        Me._txtMomReac2b_10.MaxLength = 0
        Me._txtMomReac2b_10.Multiline = True
        Me._txtMomReac2b_10.Name = "_txtMomReac2b_10"
        Me._txtMomReac2b_10.ReadOnly = True
        Me._txtMomReac2b_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMomReac2b_10.Size = New System.Drawing.Size(57, 19)
        Me._txtMomReac2b_10.TabIndex = 673
        Me._txtMomReac2b_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMomReac2b_10, "The value of the moment and reaction interaction constant for Stage IIb is given " &
        "here.")
        Me._txtMomReac2b_10.Visible = False
        Me._txtMomReac2b_9.AcceptsReturn = True
        Me._txtMomReac2b_9.BackColor = System.Drawing.Color.White
        Me._txtMomReac2b_9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMomReac2b_9.ForeColor = System.Drawing.Color.Black
        Me._txtMomReac2b_9.Location = New System.Drawing.Point(646, 542)
        Me._txtMomReac2b_9.MaxLength = 0
        Me._txtMomReac2b_9.Multiline = True
        Me._txtMomReac2b_9.Name = "_txtMomReac2b_9"
        Me._txtMomReac2b_9.ReadOnly = True
        Me._txtMomReac2b_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMomReac2b_9.Size = New System.Drawing.Size(57, 19)
        Me._txtMomReac2b_9.TabIndex = 669
        Me._txtMomReac2b_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMomReac2b_9, "The value of the moment and reaction interaction constant for Stage IIb is given " &
        "here.")
        Me._txtMomReac2b_9.Visible = False
        Me._txtMomReac2b_8.AcceptsReturn = True
        Me._txtMomReac2b_8.BackColor = System.Drawing.Color.White
        Me._txtMomReac2b_8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMomReac2b_8.ForeColor = System.Drawing.Color.Black
        Me._txtMomReac2b_8.Location = New System.Drawing.Point(590, 542)
        Me._txtMomReac2b_8.MaxLength = 0
        Me._txtMomReac2b_8.Multiline = True
        Me._txtMomReac2b_8.Name = "_txtMomReac2b_8"
        Me._txtMomReac2b_8.ReadOnly = True
        Me._txtMomReac2b_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMomReac2b_8.Size = New System.Drawing.Size(57, 19)
        Me._txtMomReac2b_8.TabIndex = 665
        Me._txtMomReac2b_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMomReac2b_8, "The value of the moment and reaction interaction constant for Stage IIb is given " &
        "here.")
        Me._txtMomReac2b_8.Visible = False
        Me._txtMomReac2b_7.AcceptsReturn = True
        Me._txtMomReac2b_7.BackColor = System.Drawing.Color.White
        Me._txtMomReac2b_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMomReac2b_7.ForeColor = System.Drawing.Color.Black
        Me._txtMomReac2b_7.Location = New System.Drawing.Point(534, 542)
        Me._txtMomReac2b_7.MaxLength = 0
        Me._txtMomReac2b_7.Multiline = True
        Me._txtMomReac2b_7.Name = "_txtMomReac2b_7"
        Me._txtMomReac2b_7.ReadOnly = True
        Me._txtMomReac2b_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMomReac2b_7.Size = New System.Drawing.Size(57, 19)
        Me._txtMomReac2b_7.TabIndex = 661
        Me._txtMomReac2b_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMomReac2b_7, "The value of the moment and reaction interaction constant for Stage IIb is given " &
        "here.")
        Me._txtMomReac2b_7.Visible = False
        Me._txtMomReac2b_6.AcceptsReturn = True
        Me._txtMomReac2b_6.BackColor = System.Drawing.Color.White
        Me._txtMomReac2b_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMomReac2b_6.ForeColor = System.Drawing.Color.Black
        Me._txtMomReac2b_6.Location = New System.Drawing.Point(478, 542)
        Me._txtMomReac2b_6.MaxLength = 0
        Me._txtMomReac2b_6.Multiline = True
        Me._txtMomReac2b_6.Name = "_txtMomReac2b_6"
        Me._txtMomReac2b_6.ReadOnly = True
        Me._txtMomReac2b_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMomReac2b_6.Size = New System.Drawing.Size(57, 19)
        Me._txtMomReac2b_6.TabIndex = 657
        Me._txtMomReac2b_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMomReac2b_6, "The value of the moment and reaction interaction constant for Stage IIb is given " &
        "here.")
        Me._txtMomReac2b_6.Visible = False
        Me._txtMomReac2b_5.AcceptsReturn = True
        Me._txtMomReac2b_5.BackColor = System.Drawing.Color.White
        Me._txtMomReac2b_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMomReac2b_5.ForeColor = System.Drawing.Color.Black
        Me._txtMomReac2b_5.Location = New System.Drawing.Point(422, 542)
        Me._txtMomReac2b_5.MaxLength = 0
        Me._txtMomReac2b_5.Multiline = True
        Me._txtMomReac2b_5.Name = "_txtMomReac2b_5"
        Me._txtMomReac2b_5.ReadOnly = True
        Me._txtMomReac2b_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMomReac2b_5.Size = New System.Drawing.Size(57, 19)
        Me._txtMomReac2b_5.TabIndex = 653
        Me._txtMomReac2b_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMomReac2b_5, "The value of the moment and reaction interaction constant for Stage IIb is given " &
        "here.")
        Me._txtMomReac2b_5.Visible = False
        Me._txtMomReac2b_4.AcceptsReturn = True
        Me._txtMomReac2b_4.BackColor = System.Drawing.Color.White
        Me._txtMomReac2b_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMomReac2b_4.ForeColor = System.Drawing.Color.Black
        Me._txtMomReac2b_4.Location = New System.Drawing.Point(366, 542)
        Me._txtMomReac2b_4.MaxLength = 0
        Me._txtMomReac2b_4.Multiline = True
        Me._txtMomReac2b_4.Name = "_txtMomReac2b_4"
        Me._txtMomReac2b_4.ReadOnly = True
        Me._txtMomReac2b_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMomReac2b_4.Size = New System.Drawing.Size(57, 19)
        Me._txtMomReac2b_4.TabIndex = 649
        Me._txtMomReac2b_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMomReac2b_4, "The value of the moment and reaction interaction constant for Stage IIb is given " &
        "here.")
        Me._txtMomReac2b_4.Visible = False
        Me._txtMomReac2b_3.AcceptsReturn = True
        Me._txtMomReac2b_3.BackColor = System.Drawing.Color.White
        Me._txtMomReac2b_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMomReac2b_3.ForeColor = System.Drawing.Color.Black
        Me._txtMomReac2b_3.Location = New System.Drawing.Point(310, 542)
        Me._txtMomReac2b_3.MaxLength = 0
        Me._txtMomReac2b_3.Multiline = True
        Me._txtMomReac2b_3.Name = "_txtMomReac2b_3"
        Me._txtMomReac2b_3.ReadOnly = True
        Me._txtMomReac2b_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMomReac2b_3.Size = New System.Drawing.Size(57, 19)
        Me._txtMomReac2b_3.TabIndex = 645
        Me._txtMomReac2b_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMomReac2b_3, "The value of the moment and reaction interaction constant for Stage IIb is given " &
        "here.")
        Me._txtMomReac2b_3.Visible = False
        Me._txtMomReac2b_2.AcceptsReturn = True
        Me._txtMomReac2b_2.BackColor = System.Drawing.Color.White
        Me._txtMomReac2b_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMomReac2b_2.ForeColor = System.Drawing.Color.Black
        Me._txtMomReac2b_2.Location = New System.Drawing.Point(254, 542)
        Me._txtMomReac2b_2.MaxLength = 0
        Me._txtMomReac2b_2.Multiline = True
        Me._txtMomReac2b_2.Name = "_txtMomReac2b_2"
        Me._txtMomReac2b_2.ReadOnly = True
        Me._txtMomReac2b_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMomReac2b_2.Size = New System.Drawing.Size(57, 19)
        Me._txtMomReac2b_2.TabIndex = 641
        Me._txtMomReac2b_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMomReac2b_2, "The value of the moment and reaction interaction constant for Stage IIb is given " &
        "here.")
        Me._txtMomReac2b_2.Visible = False
        Me._txtMomReac2b_1.AcceptsReturn = True
        Me._txtMomReac2b_1.BackColor = System.Drawing.Color.White
        Me._txtMomReac2b_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMomReac2b_1.ForeColor = System.Drawing.Color.Black
        Me._txtMomReac2b_1.Location = New System.Drawing.Point(198, 542)
        Me._txtMomReac2b_1.MaxLength = 0
        Me._txtMomReac2b_1.Multiline = True
        Me._txtMomReac2b_1.Name = "_txtMomReac2b_1"
        Me._txtMomReac2b_1.ReadOnly = True
        Me._txtMomReac2b_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMomReac2b_1.Size = New System.Drawing.Size(57, 19)
        Me._txtMomReac2b_1.TabIndex = 637
        Me._txtMomReac2b_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMomReac2b_1, "The value of the moment and reaction interaction constant for Stage IIb is given " &
        "here.")
        Me.lblMomReac2b.BackColor = System.Drawing.Color.Transparent
        Me.lblMomReac2b.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMomReac2b.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMomReac2b.ForeColor = System.Drawing.Color.Black
        Me.lblMomReac2b.Location = New System.Drawing.Point(8, 542)
        Me.lblMomReac2b.Name = "lblMomReac2b"
        Me.lblMomReac2b.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMomReac2b.Size = New System.Drawing.Size(193, 19)
        Me.lblMomReac2b.TabIndex = 633
        Me.lblMomReac2b.Text = "Mom+Reac Interaction Const - Stg IIb"
        Me.ToolTip1.SetToolTip(Me.lblMomReac2b, "The value of the moment and reaction interaction constant for Stage IIb is given " &
        "here.")
        Me._txtMomReac2a_11.AcceptsReturn = True
        Me._txtMomReac2a_11.BackColor = System.Drawing.Color.White
        Me._txtMomReac2a_11.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMomReac2a_11.ForeColor = System.Drawing.Color.Black
        Me._txtMomReac2a_11.Location = New System.Drawing.Point(758, 526)
        Me._txtMomReac2a_11.MaxLength = 0
        Me._txtMomReac2a_11.Multiline = True
        Me._txtMomReac2a_11.Name = "_txtMomReac2a_11"
        Me._txtMomReac2a_11.ReadOnly = True
        Me._txtMomReac2a_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMomReac2a_11.Size = New System.Drawing.Size(57, 19)
        Me._txtMomReac2a_11.TabIndex = 676
        Me._txtMomReac2a_11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMomReac2a_11, "The value of the moment and reaction interaction constant for Stage IIa is given " &
        "here.")
        Me._txtMomReac2a_11.Visible = False
        Me._txtMomReac2a_10.AcceptsReturn = True
        Me._txtMomReac2a_10.BackColor = System.Drawing.Color.White
        Me._txtMomReac2a_10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMomReac2a_10.ForeColor = System.Drawing.Color.Black
        Me._txtMomReac2a_10.Location = New System.Drawing.Point(702, 526)
        Me._txtMomReac2a_10.MaxLength = 0
        Me._txtMomReac2a_10.Multiline = True
        Me._txtMomReac2a_10.Name = "_txtMomReac2a_10"
        Me._txtMomReac2a_10.ReadOnly = True
        Me._txtMomReac2a_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMomReac2a_10.Size = New System.Drawing.Size(57, 19)
        Me._txtMomReac2a_10.TabIndex = 672
        Me._txtMomReac2a_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMomReac2a_10, "The value of the moment and reaction interaction constant for Stage IIa is given " &
        "here.")
        Me._txtMomReac2a_10.Visible = False
        Me._txtMomReac2a_9.AcceptsReturn = True
        Me._txtMomReac2a_9.BackColor = System.Drawing.Color.White
        Me._txtMomReac2a_9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMomReac2a_9.ForeColor = System.Drawing.Color.Black
        Me._txtMomReac2a_9.Location = New System.Drawing.Point(646, 526)
        Me._txtMomReac2a_9.MaxLength = 0
        Me._txtMomReac2a_9.Multiline = True
        Me._txtMomReac2a_9.Name = "_txtMomReac2a_9"
        Me._txtMomReac2a_9.ReadOnly = True
        Me._txtMomReac2a_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMomReac2a_9.Size = New System.Drawing.Size(57, 19)
        Me._txtMomReac2a_9.TabIndex = 668
        Me._txtMomReac2a_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMomReac2a_9, "The value of the moment and reaction interaction constant for Stage IIa is given " &
        "here.")
        Me._txtMomReac2a_9.Visible = False
        Me._txtMomReac2a_8.AcceptsReturn = True
        Me._txtMomReac2a_8.BackColor = System.Drawing.Color.White
        Me._txtMomReac2a_8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMomReac2a_8.ForeColor = System.Drawing.Color.Black
        Me._txtMomReac2a_8.Location = New System.Drawing.Point(590, 526)
        Me._txtMomReac2a_8.MaxLength = 0
        Me._txtMomReac2a_8.Multiline = True
        Me._txtMomReac2a_8.Name = "_txtMomReac2a_8"
        Me._txtMomReac2a_8.ReadOnly = True
        Me._txtMomReac2a_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMomReac2a_8.Size = New System.Drawing.Size(57, 19)
        Me._txtMomReac2a_8.TabIndex = 664
        Me._txtMomReac2a_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMomReac2a_8, "The value of the moment and reaction interaction constant for Stage IIa is given " &
        "here.")
        Me._txtMomReac2a_8.Visible = False
        Me._txtMomReac2a_7.AcceptsReturn = True
        Me._txtMomReac2a_7.BackColor = System.Drawing.Color.White
        Me._txtMomReac2a_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMomReac2a_7.ForeColor = System.Drawing.Color.Black
        Me._txtMomReac2a_7.Location = New System.Drawing.Point(534, 526)
        Me._txtMomReac2a_7.MaxLength = 0
        Me._txtMomReac2a_7.Multiline = True
        Me._txtMomReac2a_7.Name = "_txtMomReac2a_7"
        Me._txtMomReac2a_7.ReadOnly = True
        Me._txtMomReac2a_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMomReac2a_7.Size = New System.Drawing.Size(57, 19)
        Me._txtMomReac2a_7.TabIndex = 660
        Me._txtMomReac2a_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMomReac2a_7, "The value of the moment and reaction interaction constant for Stage IIa is given " &
        "here.")
        Me._txtMomReac2a_7.Visible = False
        Me._txtMomReac2a_6.AcceptsReturn = True
        Me._txtMomReac2a_6.BackColor = System.Drawing.Color.White
        Me._txtMomReac2a_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMomReac2a_6.ForeColor = System.Drawing.Color.Black
        Me._txtMomReac2a_6.Location = New System.Drawing.Point(478, 526)
        Me._txtMomReac2a_6.MaxLength = 0
        Me._txtMomReac2a_6.Multiline = True
        Me._txtMomReac2a_6.Name = "_txtMomReac2a_6"
        Me._txtMomReac2a_6.ReadOnly = True
        Me._txtMomReac2a_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMomReac2a_6.Size = New System.Drawing.Size(57, 19)
        Me._txtMomReac2a_6.TabIndex = 656
        Me._txtMomReac2a_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMomReac2a_6, "The value of the moment and reaction interaction constant for Stage IIa is given " &
        "here.")
        Me._txtMomReac2a_6.Visible = False
        Me._txtMomReac2a_5.AcceptsReturn = True
        Me._txtMomReac2a_5.BackColor = System.Drawing.Color.White
        Me._txtMomReac2a_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMomReac2a_5.ForeColor = System.Drawing.Color.Black
        Me._txtMomReac2a_5.Location = New System.Drawing.Point(422, 526)
        Me._txtMomReac2a_5.MaxLength = 0
        Me._txtMomReac2a_5.Multiline = True
        Me._txtMomReac2a_5.Name = "_txtMomReac2a_5"
        Me._txtMomReac2a_5.ReadOnly = True
        Me._txtMomReac2a_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMomReac2a_5.Size = New System.Drawing.Size(57, 19)
        Me._txtMomReac2a_5.TabIndex = 652
        Me._txtMomReac2a_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMomReac2a_5, "The value of the moment and reaction interaction constant for Stage IIa is given " &
        "here.")
        Me._txtMomReac2a_5.Visible = False
        Me._txtMomReac2a_4.AcceptsReturn = True
        Me._txtMomReac2a_4.BackColor = System.Drawing.Color.White
        Me._txtMomReac2a_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMomReac2a_4.ForeColor = System.Drawing.Color.Black
        Me._txtMomReac2a_4.Location = New System.Drawing.Point(366, 526)
        Me._txtMomReac2a_4.MaxLength = 0
        Me._txtMomReac2a_4.Multiline = True
        Me._txtMomReac2a_4.Name = "_txtMomReac2a_4"
        Me._txtMomReac2a_4.ReadOnly = True
        Me._txtMomReac2a_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMomReac2a_4.Size = New System.Drawing.Size(57, 19)
        Me._txtMomReac2a_4.TabIndex = 648
        Me._txtMomReac2a_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMomReac2a_4, "The value of the moment and reaction interaction constant for Stage IIa is given " &
        "here.")
        Me._txtMomReac2a_4.Visible = False
        Me._txtMomReac2a_3.AcceptsReturn = True
        Me._txtMomReac2a_3.BackColor = System.Drawing.Color.White
        Me._txtMomReac2a_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMomReac2a_3.ForeColor = System.Drawing.Color.Black
        Me._txtMomReac2a_3.Location = New System.Drawing.Point(310, 526)
        Me._txtMomReac2a_3.MaxLength = 0
        Me._txtMomReac2a_3.Multiline = True
        Me._txtMomReac2a_3.Name = "_txtMomReac2a_3"
        Me._txtMomReac2a_3.ReadOnly = True
        Me._txtMomReac2a_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMomReac2a_3.Size = New System.Drawing.Size(57, 19)
        Me._txtMomReac2a_3.TabIndex = 644
        Me._txtMomReac2a_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMomReac2a_3, "The value of the moment and reaction interaction constant for Stage IIa is given " &
        "here.")
        Me._txtMomReac2a_3.Visible = False
        Me._txtMomReac2a_2.AcceptsReturn = True
        Me._txtMomReac2a_2.BackColor = System.Drawing.Color.White
        Me._txtMomReac2a_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMomReac2a_2.ForeColor = System.Drawing.Color.Black
        Me._txtMomReac2a_2.Location = New System.Drawing.Point(254, 526)
        Me._txtMomReac2a_2.MaxLength = 0
        Me._txtMomReac2a_2.Multiline = True
        Me._txtMomReac2a_2.Name = "_txtMomReac2a_2"
        Me._txtMomReac2a_2.ReadOnly = True
        Me._txtMomReac2a_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMomReac2a_2.Size = New System.Drawing.Size(57, 19)
        Me._txtMomReac2a_2.TabIndex = 640
        Me._txtMomReac2a_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMomReac2a_2, "The value of the moment and reaction interaction constant for Stage IIa is given " &
        "here.")
        Me._txtMomReac2a_2.Visible = False
        Me._txtMomReac2a_1.AcceptsReturn = True
        Me._txtMomReac2a_1.BackColor = System.Drawing.Color.White
        Me._txtMomReac2a_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMomReac2a_1.ForeColor = System.Drawing.Color.Black
        Me._txtMomReac2a_1.Location = New System.Drawing.Point(198, 526)
        Me._txtMomReac2a_1.MaxLength = 0
        Me._txtMomReac2a_1.Multiline = True
        Me._txtMomReac2a_1.Name = "_txtMomReac2a_1"
        Me._txtMomReac2a_1.ReadOnly = True
        Me._txtMomReac2a_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMomReac2a_1.Size = New System.Drawing.Size(57, 19)
        Me._txtMomReac2a_1.TabIndex = 636
        Me._txtMomReac2a_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMomReac2a_1, "The value of the moment and reaction interaction constant for Stage IIa is given " &
        "here.")
        Me.lblMomReac2a.BackColor = System.Drawing.Color.Transparent
        Me.lblMomReac2a.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMomReac2a.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMomReac2a.ForeColor = System.Drawing.Color.Black
        Me.lblMomReac2a.Location = New System.Drawing.Point(8, 526)
        Me.lblMomReac2a.Name = "lblMomReac2a"
        Me.lblMomReac2a.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMomReac2a.Size = New System.Drawing.Size(193, 19)
        Me.lblMomReac2a.TabIndex = 632
        Me.lblMomReac2a.Text = "Mom+Reac Interaction Const - Stg IIa"
        Me.ToolTip1.SetToolTip(Me.lblMomReac2a, "The value of the moment and reaction interaction constant for Stage IIa is given " &
        "here.")
        Me._txtMomReac1_11.AcceptsReturn = True
        Me._txtMomReac1_11.BackColor = System.Drawing.Color.White
        Me._txtMomReac1_11.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMomReac1_11.ForeColor = System.Drawing.Color.Black
        Me._txtMomReac1_11.Location = New System.Drawing.Point(758, 510)
        Me._txtMomReac1_11.MaxLength = 0
        Me._txtMomReac1_11.Multiline = True
        Me._txtMomReac1_11.Name = "_txtMomReac1_11"
        Me._txtMomReac1_11.ReadOnly = True
        Me._txtMomReac1_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMomReac1_11.Size = New System.Drawing.Size(57, 19)
        Me._txtMomReac1_11.TabIndex = 675
        Me._txtMomReac1_11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMomReac1_11, "The value of the moment and reaction interaction constant for Stage I is given he" &
        "re.")
        Me._txtMomReac1_11.Visible = False
        Me._txtMomReac1_10.AcceptsReturn = True
        Me._txtMomReac1_10.BackColor = System.Drawing.Color.White
        Me._txtMomReac1_10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMomReac1_10.ForeColor = System.Drawing.Color.Black
        Me._txtMomReac1_10.Location = New System.Drawing.Point(702, 510)
        Me._txtMomReac1_10.MaxLength = 0
        Me._txtMomReac1_10.Multiline = True
        Me._txtMomReac1_10.Name = "_txtMomReac1_10"
        Me._txtMomReac1_10.ReadOnly = True
        Me._txtMomReac1_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMomReac1_10.Size = New System.Drawing.Size(57, 19)
        Me._txtMomReac1_10.TabIndex = 671
        Me._txtMomReac1_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMomReac1_10, "The value of the moment and reaction interaction constant for Stage I is given he" &
        "re.")
        Me._txtMomReac1_10.Visible = False
        Me._txtMomReac1_9.AcceptsReturn = True
        Me._txtMomReac1_9.BackColor = System.Drawing.Color.White
        Me._txtMomReac1_9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMomReac1_9.ForeColor = System.Drawing.Color.Black
        Me._txtMomReac1_9.Location = New System.Drawing.Point(646, 510)
        Me._txtMomReac1_9.MaxLength = 0
        Me._txtMomReac1_9.Multiline = True
        Me._txtMomReac1_9.Name = "_txtMomReac1_9"
        Me._txtMomReac1_9.ReadOnly = True
        Me._txtMomReac1_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMomReac1_9.Size = New System.Drawing.Size(57, 19)
        Me._txtMomReac1_9.TabIndex = 667
        Me._txtMomReac1_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMomReac1_9, "The value of the moment and reaction interaction constant for Stage I is given he" &
        "re.")
        Me._txtMomReac1_9.Visible = False
        Me._txtMomReac1_8.AcceptsReturn = True
        Me._txtMomReac1_8.BackColor = System.Drawing.Color.White
        Me._txtMomReac1_8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMomReac1_8.ForeColor = System.Drawing.Color.Black
        Me._txtMomReac1_8.Location = New System.Drawing.Point(590, 510)
        Me._txtMomReac1_8.MaxLength = 0
        Me._txtMomReac1_8.Multiline = True
        Me._txtMomReac1_8.Name = "_txtMomReac1_8"
        Me._txtMomReac1_8.ReadOnly = True
        Me._txtMomReac1_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMomReac1_8.Size = New System.Drawing.Size(57, 19)
        Me._txtMomReac1_8.TabIndex = 663
        Me._txtMomReac1_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMomReac1_8, "The value of the moment and reaction interaction constant for Stage I is given he" &
        "re.")
        Me._txtMomReac1_8.Visible = False
        Me._txtMomReac1_7.AcceptsReturn = True
        Me._txtMomReac1_7.BackColor = System.Drawing.Color.White
        Me._txtMomReac1_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMomReac1_7.ForeColor = System.Drawing.Color.Black
        Me._txtMomReac1_7.Location = New System.Drawing.Point(534, 510)
        Me._txtMomReac1_7.MaxLength = 0
        Me._txtMomReac1_7.Multiline = True
        Me._txtMomReac1_7.Name = "_txtMomReac1_7"
        Me._txtMomReac1_7.ReadOnly = True
        Me._txtMomReac1_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMomReac1_7.Size = New System.Drawing.Size(57, 19)
        Me._txtMomReac1_7.TabIndex = 659
        Me._txtMomReac1_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMomReac1_7, "The value of the moment and reaction interaction constant for Stage I is given he" &
        "re.")
        Me._txtMomReac1_7.Visible = False
        Me._txtMomReac1_6.AcceptsReturn = True
        Me._txtMomReac1_6.BackColor = System.Drawing.Color.White
        Me._txtMomReac1_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMomReac1_6.ForeColor = System.Drawing.Color.Black
        Me._txtMomReac1_6.Location = New System.Drawing.Point(478, 510)
        Me._txtMomReac1_6.MaxLength = 0
        Me._txtMomReac1_6.Multiline = True
        Me._txtMomReac1_6.Name = "_txtMomReac1_6"
        Me._txtMomReac1_6.ReadOnly = True
        Me._txtMomReac1_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMomReac1_6.Size = New System.Drawing.Size(57, 19)
        Me._txtMomReac1_6.TabIndex = 655
        Me._txtMomReac1_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMomReac1_6, "The value of the moment and reaction interaction constant for Stage I is given he" &
        "re.")
        Me._txtMomReac1_6.Visible = False
        Me._txtMomReac1_5.AcceptsReturn = True
        Me._txtMomReac1_5.BackColor = System.Drawing.Color.White
        Me._txtMomReac1_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMomReac1_5.ForeColor = System.Drawing.Color.Black
        Me._txtMomReac1_5.Location = New System.Drawing.Point(422, 510)
        Me._txtMomReac1_5.MaxLength = 0
        Me._txtMomReac1_5.Multiline = True
        Me._txtMomReac1_5.Name = "_txtMomReac1_5"
        Me._txtMomReac1_5.ReadOnly = True
        Me._txtMomReac1_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMomReac1_5.Size = New System.Drawing.Size(57, 19)
        Me._txtMomReac1_5.TabIndex = 651
        Me._txtMomReac1_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMomReac1_5, "The value of the moment and reaction interaction constant for Stage I is given he" &
        "re.")
        Me._txtMomReac1_5.Visible = False
        Me._txtMomReac1_4.AcceptsReturn = True
        Me._txtMomReac1_4.BackColor = System.Drawing.Color.White
        Me._txtMomReac1_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMomReac1_4.ForeColor = System.Drawing.Color.Black
        Me._txtMomReac1_4.Location = New System.Drawing.Point(366, 510)
        Me._txtMomReac1_4.MaxLength = 0
        Me._txtMomReac1_4.Multiline = True
        Me._txtMomReac1_4.Name = "_txtMomReac1_4"
        Me._txtMomReac1_4.ReadOnly = True
        Me._txtMomReac1_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMomReac1_4.Size = New System.Drawing.Size(57, 19)
        Me._txtMomReac1_4.TabIndex = 647
        Me._txtMomReac1_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMomReac1_4, "The value of the moment and reaction interaction constant for Stage I is given he" &
        "re.")
        Me._txtMomReac1_4.Visible = False
        Me._txtMomReac1_3.AcceptsReturn = True
        Me._txtMomReac1_3.BackColor = System.Drawing.Color.White
        Me._txtMomReac1_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMomReac1_3.ForeColor = System.Drawing.Color.Black
        Me._txtMomReac1_3.Location = New System.Drawing.Point(310, 510)
        Me._txtMomReac1_3.MaxLength = 0
        Me._txtMomReac1_3.Multiline = True
        Me._txtMomReac1_3.Name = "_txtMomReac1_3"
        Me._txtMomReac1_3.ReadOnly = True
        Me._txtMomReac1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMomReac1_3.Size = New System.Drawing.Size(57, 19)
        Me._txtMomReac1_3.TabIndex = 643
        Me._txtMomReac1_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMomReac1_3, "The value of the moment and reaction interaction constant for Stage I is given he" &
        "re.")
        Me._txtMomReac1_3.Visible = False
        Me._txtMomReac1_2.AcceptsReturn = True
        Me._txtMomReac1_2.BackColor = System.Drawing.Color.White
        Me._txtMomReac1_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMomReac1_2.ForeColor = System.Drawing.Color.Black
        Me._txtMomReac1_2.Location = New System.Drawing.Point(254, 510)
        Me._txtMomReac1_2.MaxLength = 0
        Me._txtMomReac1_2.Multiline = True
        Me._txtMomReac1_2.Name = "_txtMomReac1_2"
        Me._txtMomReac1_2.ReadOnly = True
        Me._txtMomReac1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMomReac1_2.Size = New System.Drawing.Size(57, 19)
        Me._txtMomReac1_2.TabIndex = 639
        Me._txtMomReac1_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMomReac1_2, "The value of the moment and reaction interaction constant for Stage I is given he" &
        "re.")
        Me._txtMomReac1_2.Visible = False
        Me._txtMomReac1_1.AcceptsReturn = True
        Me._txtMomReac1_1.BackColor = System.Drawing.Color.White
        Me._txtMomReac1_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMomReac1_1.ForeColor = System.Drawing.Color.Black
        Me._txtMomReac1_1.Location = New System.Drawing.Point(198, 510)
        Me._txtMomReac1_1.MaxLength = 0
        Me._txtMomReac1_1.Multiline = True
        Me._txtMomReac1_1.Name = "_txtMomReac1_1"
        Me._txtMomReac1_1.ReadOnly = True
        Me._txtMomReac1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMomReac1_1.Size = New System.Drawing.Size(57, 19)
        Me._txtMomReac1_1.TabIndex = 635
        Me._txtMomReac1_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMomReac1_1, "The value of the moment and reaction interaction constant for Stage I is given he" &
        "re.")
        Me.lblMomReac1.BackColor = System.Drawing.Color.Transparent
        Me.lblMomReac1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMomReac1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMomReac1.ForeColor = System.Drawing.Color.Black
        Me.lblMomReac1.Location = New System.Drawing.Point(8, 510)
        Me.lblMomReac1.Name = "lblMomReac1"
        Me.lblMomReac1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMomReac1.Size = New System.Drawing.Size(193, 19)
        Me.lblMomReac1.TabIndex = 631
        Me.lblMomReac1.Text = "Mom+Reac Interaction Const - Stg I"
        Me.ToolTip1.SetToolTip(Me.lblMomReac1, "The value of the moment and reaction interaction constant for Stage I is given he" &
        "re.")
        Me._txtMomShearCap1_11.AcceptsReturn = True
        Me._txtMomShearCap1_11.BackColor = System.Drawing.Color.White
        Me._txtMomShearCap1_11.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMomShearCap1_11.ForeColor = System.Drawing.Color.Black
        Me._txtMomShearCap1_11.Location = New System.Drawing.Point(758, 695)
        Me._txtMomShearCap1_11.MaxLength = 0
        Me._txtMomShearCap1_11.Multiline = True
        Me._txtMomShearCap1_11.Name = "_txtMomShearCap1_11"
        Me._txtMomShearCap1_11.ReadOnly = True
        Me._txtMomShearCap1_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMomShearCap1_11.Size = New System.Drawing.Size(57, 19)
        Me._txtMomShearCap1_11.TabIndex = 726
        Me._txtMomShearCap1_11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMomShearCap1_11, "The maximum value of the moment and shear interaction constant is given here.")
        Me._txtMomShearCap1_11.Visible = False
        Me._txtMomShearCap1_10.AcceptsReturn = True
        Me._txtMomShearCap1_10.BackColor = System.Drawing.Color.White
        Me._txtMomShearCap1_10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMomShearCap1_10.ForeColor = System.Drawing.Color.Black
        Me._txtMomShearCap1_10.Location = New System.Drawing.Point(702, 695)
        Me._txtMomShearCap1_10.MaxLength = 0
        Me._txtMomShearCap1_10.Multiline = True
        Me._txtMomShearCap1_10.Name = "_txtMomShearCap1_10"
        Me._txtMomShearCap1_10.ReadOnly = True
        Me._txtMomShearCap1_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMomShearCap1_10.Size = New System.Drawing.Size(57, 19)
        Me._txtMomShearCap1_10.TabIndex = 722
        Me._txtMomShearCap1_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMomShearCap1_10, "The maximum value of the moment and shear interaction constant is given here.")
        Me._txtMomShearCap1_10.Visible = False
        Me._txtMomShearCap1_9.AcceptsReturn = True
        Me._txtMomShearCap1_9.BackColor = System.Drawing.Color.White
        Me._txtMomShearCap1_9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMomShearCap1_9.ForeColor = System.Drawing.Color.Black
        Me._txtMomShearCap1_9.Location = New System.Drawing.Point(646, 695)
        Me._txtMomShearCap1_9.MaxLength = 0
        Me._txtMomShearCap1_9.Multiline = True
        Me._txtMomShearCap1_9.Name = "_txtMomShearCap1_9"
        Me._txtMomShearCap1_9.ReadOnly = True
        Me._txtMomShearCap1_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMomShearCap1_9.Size = New System.Drawing.Size(57, 19)
        Me._txtMomShearCap1_9.TabIndex = 718
        Me._txtMomShearCap1_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMomShearCap1_9, "The maximum value of the moment and shear interaction constant is given here.")
        Me._txtMomShearCap1_9.Visible = False
        Me._txtMomShearCap1_8.AcceptsReturn = True
        Me._txtMomShearCap1_8.BackColor = System.Drawing.Color.White
        Me._txtMomShearCap1_8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMomShearCap1_8.ForeColor = System.Drawing.Color.Black
        Me._txtMomShearCap1_8.Location = New System.Drawing.Point(590, 695)
        Me._txtMomShearCap1_8.MaxLength = 0
        Me._txtMomShearCap1_8.Multiline = True
        Me._txtMomShearCap1_8.Name = "_txtMomShearCap1_8"
        Me._txtMomShearCap1_8.ReadOnly = True
        Me._txtMomShearCap1_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMomShearCap1_8.Size = New System.Drawing.Size(57, 19)
        Me._txtMomShearCap1_8.TabIndex = 714
        Me._txtMomShearCap1_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMomShearCap1_8, "The maximum value of the moment and shear interaction constant is given here.")
        Me._txtMomShearCap1_8.Visible = False
        Me._txtMomShearCap1_7.AcceptsReturn = True
        Me._txtMomShearCap1_7.BackColor = System.Drawing.Color.White
        Me._txtMomShearCap1_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMomShearCap1_7.ForeColor = System.Drawing.Color.Black
        Me._txtMomShearCap1_7.Location = New System.Drawing.Point(534, 695)
        Me._txtMomShearCap1_7.MaxLength = 0
        Me._txtMomShearCap1_7.Multiline = True
        Me._txtMomShearCap1_7.Name = "_txtMomShearCap1_7"
        Me._txtMomShearCap1_7.ReadOnly = True
        Me._txtMomShearCap1_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMomShearCap1_7.Size = New System.Drawing.Size(57, 19)
        Me._txtMomShearCap1_7.TabIndex = 710
        Me._txtMomShearCap1_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMomShearCap1_7, "The maximum value of the moment and shear interaction constant is given here.")
        Me._txtMomShearCap1_7.Visible = False
        Me._txtMomShearCap1_6.AcceptsReturn = True
        Me._txtMomShearCap1_6.BackColor = System.Drawing.Color.White
        Me._txtMomShearCap1_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMomShearCap1_6.ForeColor = System.Drawing.Color.Black
        Me._txtMomShearCap1_6.Location = New System.Drawing.Point(478, 695)
        Me._txtMomShearCap1_6.MaxLength = 0
        Me._txtMomShearCap1_6.Multiline = True
        Me._txtMomShearCap1_6.Name = "_txtMomShearCap1_6"
        Me._txtMomShearCap1_6.ReadOnly = True
        Me._txtMomShearCap1_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMomShearCap1_6.Size = New System.Drawing.Size(57, 19)
        Me._txtMomShearCap1_6.TabIndex = 706
        Me._txtMomShearCap1_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtMomShearCap1_6, "The maximum value of the moment and shear interaction constant is given here.")
        Me._txtMomShearCap1_6.Visible = False
        Me._txtMomShearCap1_5.AcceptsReturn = True
        Me._txtMomShearCap1_5.BackColor = System.Drawing.Color.White
        Me._txtMomShearCap1_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMomShearCap1_5.ForeColor = System.Drawing.Color.Black
        Me._txtMomShearCap1_5.Location = New System.Drawing.Point(422, 695)
        Me._txtMomShearCap1_5.MaxLength = 0
        Me._txtMomShearCap1_5.Multiline = True
        Me._txtMomShearCap1_5.Name = "_txtMomShearCap1_5"

    End Sub
#End Region
End Class
