Partial Class FormworkDesign
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Me._txtPosMom2b_6.MaxLength = 0
        Me._txtPosMom2b_6.Multiline = True
        Me._txtPosMom2b_6.Name = "_txtPosMom2b_6"
        Me._txtPosMom2b_6.ReadOnly = True
        Me._txtPosMom2b_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosMom2b_6.Size = New System.Drawing.Size(57, 19)
        Me._txtPosMom2b_6.TabIndex = 447
        Me._txtPosMom2b_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosMom2b_6, "The maximum positive moments in each span due to the Stage IIb design loads is gi" & _
        "ven here")
        Me._txtPosMom2b_6.Visible = False
        Me._txtPosMom2b_5.AcceptsReturn = True
        Me._txtPosMom2b_5.BackColor = System.Drawing.Color.White
        Me._txtPosMom2b_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosMom2b_5.ForeColor = System.Drawing.Color.Black
        Me._txtPosMom2b_5.Location = New System.Drawing.Point(449, 262)
        Me._txtPosMom2b_5.MaxLength = 0
        Me._txtPosMom2b_5.Multiline = True
        Me._txtPosMom2b_5.Name = "_txtPosMom2b_5"
        Me._txtPosMom2b_5.ReadOnly = True
        Me._txtPosMom2b_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosMom2b_5.Size = New System.Drawing.Size(57, 19)
        Me._txtPosMom2b_5.TabIndex = 446
        Me._txtPosMom2b_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosMom2b_5, "The maximum positive moments in each span due to the Stage IIb design loads is gi" & _
        "ven here")
        Me._txtPosMom2b_5.Visible = False
        Me._txtPosMom2b_4.AcceptsReturn = True
        Me._txtPosMom2b_4.BackColor = System.Drawing.Color.White
        Me._txtPosMom2b_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosMom2b_4.ForeColor = System.Drawing.Color.Black
        Me._txtPosMom2b_4.Location = New System.Drawing.Point(393, 262)
        Me._txtPosMom2b_4.MaxLength = 0
        Me._txtPosMom2b_4.Multiline = True
        Me._txtPosMom2b_4.Name = "_txtPosMom2b_4"
        Me._txtPosMom2b_4.ReadOnly = True
        Me._txtPosMom2b_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosMom2b_4.Size = New System.Drawing.Size(57, 19)
        Me._txtPosMom2b_4.TabIndex = 445
        Me._txtPosMom2b_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosMom2b_4, "The maximum positive moments in each span due to the Stage IIb design loads is gi" & _
        "ven here")
        Me._txtPosMom2b_4.Visible = False
        Me._txtPosMom2b_3.AcceptsReturn = True
        Me._txtPosMom2b_3.BackColor = System.Drawing.Color.White
        Me._txtPosMom2b_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosMom2b_3.ForeColor = System.Drawing.Color.Black
        Me._txtPosMom2b_3.Location = New System.Drawing.Point(337, 262)
        Me._txtPosMom2b_3.MaxLength = 0
        Me._txtPosMom2b_3.Multiline = True
        Me._txtPosMom2b_3.Name = "_txtPosMom2b_3"
        Me._txtPosMom2b_3.ReadOnly = True
        Me._txtPosMom2b_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosMom2b_3.Size = New System.Drawing.Size(57, 19)
        Me._txtPosMom2b_3.TabIndex = 444
        Me._txtPosMom2b_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosMom2b_3, "The maximum positive moments in each span due to the Stage IIb design loads is gi" & _
        "ven here")
        Me._txtPosMom2b_3.Visible = False
        Me._txtPosMom2b_2.AcceptsReturn = True
        Me._txtPosMom2b_2.BackColor = System.Drawing.Color.White
        Me._txtPosMom2b_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosMom2b_2.ForeColor = System.Drawing.Color.Black
        Me._txtPosMom2b_2.Location = New System.Drawing.Point(281, 262)
        Me._txtPosMom2b_2.MaxLength = 0
        Me._txtPosMom2b_2.Multiline = True
        Me._txtPosMom2b_2.Name = "_txtPosMom2b_2"
        Me._txtPosMom2b_2.ReadOnly = True
        Me._txtPosMom2b_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosMom2b_2.Size = New System.Drawing.Size(57, 19)
        Me._txtPosMom2b_2.TabIndex = 443
        Me._txtPosMom2b_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosMom2b_2, "The maximum positive moments in each span due to the Stage IIb design loads is gi" & _
        "ven here")
        Me._txtPosMom2b_2.Visible = False
        Me._txtPosMom2b_1.AcceptsReturn = True
        Me._txtPosMom2b_1.BackColor = System.Drawing.Color.White
        Me._txtPosMom2b_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosMom2b_1.ForeColor = System.Drawing.Color.Black
        Me._txtPosMom2b_1.Location = New System.Drawing.Point(225, 262)
        Me._txtPosMom2b_1.MaxLength = 0
        Me._txtPosMom2b_1.Multiline = True
        Me._txtPosMom2b_1.Name = "_txtPosMom2b_1"
        Me._txtPosMom2b_1.ReadOnly = True
        Me._txtPosMom2b_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosMom2b_1.Size = New System.Drawing.Size(57, 19)
        Me._txtPosMom2b_1.TabIndex = 442
        Me._txtPosMom2b_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosMom2b_1, "The maximum positive moments in each span due to the Stage IIb design loads is gi" & _
        "ven here")
        '
        'lblPosMom2b
        '
        Me.lblPosMom2b.BackColor = System.Drawing.Color.Transparent
        Me.lblPosMom2b.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPosMom2b.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPosMom2b.ForeColor = System.Drawing.Color.Black
        Me.lblPosMom2b.Location = New System.Drawing.Point(8, 262)
        Me.lblPosMom2b.Name = "lblPosMom2b"
        Me.lblPosMom2b.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPosMom2b.Size = New System.Drawing.Size(218, 19)
        Me.lblPosMom2b.TabIndex = 441
        Me.lblPosMom2b.Text = "Max Positive Moment (kNm) - Stg IIb"
        Me.ToolTip1.SetToolTip(Me.lblPosMom2b, "The maximum positive moments in each span due to the Stage IIb" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " design loads is give" & _
        "n here")
        '
        '_txtPosMomCap1_10
        '
        Me._txtPosMomCap1_10.AcceptsReturn = True
        Me._txtPosMomCap1_10.BackColor = System.Drawing.Color.White
        Me._txtPosMomCap1_10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosMomCap1_10.ForeColor = System.Drawing.Color.Black
        Me._txtPosMomCap1_10.Location = New System.Drawing.Point(729, 278)
        Me._txtPosMomCap1_10.MaxLength = 0
        Me._txtPosMomCap1_10.Multiline = True
        Me._txtPosMomCap1_10.Name = "_txtPosMomCap1_10"
        Me._txtPosMomCap1_10.ReadOnly = True
        Me._txtPosMomCap1_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosMomCap1_10.Size = New System.Drawing.Size(57, 19)
        Me._txtPosMomCap1_10.TabIndex = 462
        Me._txtPosMomCap1_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosMomCap1_10, "The maximum positive moments in each span due to the design loads is given here")
        Me._txtPosMomCap1_10.Visible = False
        '
        '_txtPosMomCap1_9
        '
        Me._txtPosMomCap1_9.AcceptsReturn = True
        Me._txtPosMomCap1_9.BackColor = System.Drawing.Color.White
        Me._txtPosMomCap1_9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosMomCap1_9.ForeColor = System.Drawing.Color.Black
        Me._txtPosMomCap1_9.Location = New System.Drawing.Point(673, 278)
        Me._txtPosMomCap1_9.MaxLength = 0
        Me._txtPosMomCap1_9.Multiline = True
        Me._txtPosMomCap1_9.Name = "_txtPosMomCap1_9"
        Me._txtPosMomCap1_9.ReadOnly = True
        Me._txtPosMomCap1_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosMomCap1_9.Size = New System.Drawing.Size(57, 19)
        Me._txtPosMomCap1_9.TabIndex = 461
        Me._txtPosMomCap1_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosMomCap1_9, "The maximum positive moments in each span due to the design loads is given here")
        Me._txtPosMomCap1_9.Visible = False
        '
        '_txtPosMomCap1_8
        '
        Me._txtPosMomCap1_8.AcceptsReturn = True
        Me._txtPosMomCap1_8.BackColor = System.Drawing.Color.White
        Me._txtPosMomCap1_8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosMomCap1_8.ForeColor = System.Drawing.Color.Black
        Me._txtPosMomCap1_8.Location = New System.Drawing.Point(617, 278)
        Me._txtPosMomCap1_8.MaxLength = 0
        Me._txtPosMomCap1_8.Multiline = True
        Me._txtPosMomCap1_8.Name = "_txtPosMomCap1_8"
        Me._txtPosMomCap1_8.ReadOnly = True
        Me._txtPosMomCap1_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosMomCap1_8.Size = New System.Drawing.Size(57, 19)
        Me._txtPosMomCap1_8.TabIndex = 460
        Me._txtPosMomCap1_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosMomCap1_8, "The maximum positive moments in each span due to the design loads is given here")
        Me._txtPosMomCap1_8.Visible = False
        '
        '_txtPosMomCap1_7
        '
        Me._txtPosMomCap1_7.AcceptsReturn = True
        Me._txtPosMomCap1_7.BackColor = System.Drawing.Color.White
        Me._txtPosMomCap1_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosMomCap1_7.ForeColor = System.Drawing.Color.Black
        Me._txtPosMomCap1_7.Location = New System.Drawing.Point(561, 278)
        Me._txtPosMomCap1_7.MaxLength = 0
        Me._txtPosMomCap1_7.Multiline = True
        Me._txtPosMomCap1_7.Name = "_txtPosMomCap1_7"
        Me._txtPosMomCap1_7.ReadOnly = True
        Me._txtPosMomCap1_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosMomCap1_7.Size = New System.Drawing.Size(57, 19)
        Me._txtPosMomCap1_7.TabIndex = 459
        Me._txtPosMomCap1_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosMomCap1_7, "The maximum positive moments in each span due to the design loads is given here")
        Me._txtPosMomCap1_7.Visible = False
        '
        '_txtPosMomCap1_6
        '
        Me._txtPosMomCap1_6.AcceptsReturn = True
        Me._txtPosMomCap1_6.BackColor = System.Drawing.Color.White
        Me._txtPosMomCap1_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosMomCap1_6.ForeColor = System.Drawing.Color.Black
        Me._txtPosMomCap1_6.Location = New System.Drawing.Point(505, 278)
        Me._txtPosMomCap1_6.MaxLength = 0
        Me._txtPosMomCap1_6.Multiline = True
        Me._txtPosMomCap1_6.Name = "_txtPosMomCap1_6"
        Me._txtPosMomCap1_6.ReadOnly = True
        Me._txtPosMomCap1_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosMomCap1_6.Size = New System.Drawing.Size(57, 19)
        Me._txtPosMomCap1_6.TabIndex = 458
        Me._txtPosMomCap1_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosMomCap1_6, "The maximum positive moments in each span due to the design loads is given here")
        Me._txtPosMomCap1_6.Visible = False
        '
        '_txtPosMomCap1_5
        '
        Me._txtPosMomCap1_5.AcceptsReturn = True
        Me._txtPosMomCap1_5.BackColor = System.Drawing.Color.White
        Me._txtPosMomCap1_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosMomCap1_5.ForeColor = System.Drawing.Color.Black
        Me._txtPosMomCap1_5.Location = New System.Drawing.Point(449, 278)
        Me._txtPosMomCap1_5.MaxLength = 0
        Me._txtPosMomCap1_5.Multiline = True
        Me._txtPosMomCap1_5.Name = "_txtPosMomCap1_5"
        Me._txtPosMomCap1_5.ReadOnly = True
        Me._txtPosMomCap1_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosMomCap1_5.Size = New System.Drawing.Size(57, 19)
        Me._txtPosMomCap1_5.TabIndex = 457
        Me._txtPosMomCap1_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosMomCap1_5, "The maximum positive moments in each span due to the design loads is given here")
        Me._txtPosMomCap1_5.Visible = False
        '
        '_txtPosMomCap1_4
        '
        Me._txtPosMomCap1_4.AcceptsReturn = True
        Me._txtPosMomCap1_4.BackColor = System.Drawing.Color.White
        Me._txtPosMomCap1_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosMomCap1_4.ForeColor = System.Drawing.Color.Black
        Me._txtPosMomCap1_4.Location = New System.Drawing.Point(393, 278)
        Me._txtPosMomCap1_4.MaxLength = 0
        Me._txtPosMomCap1_4.Multiline = True
        Me._txtPosMomCap1_4.Name = "_txtPosMomCap1_4"
        Me._txtPosMomCap1_4.ReadOnly = True
        Me._txtPosMomCap1_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosMomCap1_4.Size = New System.Drawing.Size(57, 19)
        Me._txtPosMomCap1_4.TabIndex = 456
        Me._txtPosMomCap1_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosMomCap1_4, "The maximum positive moments in each span due to the design loads is given here")
        Me._txtPosMomCap1_4.Visible = False
        '
        '_txtPosMomCap1_3
        '
        Me._txtPosMomCap1_3.AcceptsReturn = True
        Me._txtPosMomCap1_3.BackColor = System.Drawing.Color.White
        Me._txtPosMomCap1_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosMomCap1_3.ForeColor = System.Drawing.Color.Black
        Me._txtPosMomCap1_3.Location = New System.Drawing.Point(337, 278)
        Me._txtPosMomCap1_3.MaxLength = 0
        Me._txtPosMomCap1_3.Multiline = True
        Me._txtPosMomCap1_3.Name = "_txtPosMomCap1_3"
        Me._txtPosMomCap1_3.ReadOnly = True
        Me._txtPosMomCap1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosMomCap1_3.Size = New System.Drawing.Size(57, 19)
        Me._txtPosMomCap1_3.TabIndex = 455
        Me._txtPosMomCap1_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosMomCap1_3, "The maximum positive moments in each span due to the design loads is given here")
        Me._txtPosMomCap1_3.Visible = False
        '
        '_txtPosMomCap1_2
        '
        Me._txtPosMomCap1_2.AcceptsReturn = True
        Me._txtPosMomCap1_2.BackColor = System.Drawing.Color.White
        Me._txtPosMomCap1_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosMomCap1_2.ForeColor = System.Drawing.Color.Black
        Me._txtPosMomCap1_2.Location = New System.Drawing.Point(281, 278)
        Me._txtPosMomCap1_2.MaxLength = 0
        Me._txtPosMomCap1_2.Multiline = True
        Me._txtPosMomCap1_2.Name = "_txtPosMomCap1_2"
        Me._txtPosMomCap1_2.ReadOnly = True
        Me._txtPosMomCap1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosMomCap1_2.Size = New System.Drawing.Size(57, 19)
        Me._txtPosMomCap1_2.TabIndex = 454
        Me._txtPosMomCap1_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosMomCap1_2, "The maximum positive moments in each span due to the design loads is given here")
        Me._txtPosMomCap1_2.Visible = False
        '
        '_txtPosMomCap1_1
        '
        Me._txtPosMomCap1_1.AcceptsReturn = True
        Me._txtPosMomCap1_1.BackColor = System.Drawing.Color.White
        Me._txtPosMomCap1_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosMomCap1_1.ForeColor = System.Drawing.Color.Black
        Me._txtPosMomCap1_1.Location = New System.Drawing.Point(225, 278)
        Me._txtPosMomCap1_1.MaxLength = 0
        Me._txtPosMomCap1_1.Multiline = True
        Me._txtPosMomCap1_1.Name = "_txtPosMomCap1_1"
        Me._txtPosMomCap1_1.ReadOnly = True
        Me._txtPosMomCap1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosMomCap1_1.Size = New System.Drawing.Size(57, 19)
        Me._txtPosMomCap1_1.TabIndex = 453
        Me._txtPosMomCap1_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosMomCap1_1, "The maximum positive moments in each span due to the design loads is given here")
        '
        'lblPosMomCap1
        '
        Me.lblPosMomCap1.BackColor = System.Drawing.Color.Transparent
        Me.lblPosMomCap1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPosMomCap1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPosMomCap1.ForeColor = System.Drawing.Color.Black
        Me.lblPosMomCap1.Location = New System.Drawing.Point(8, 278)
        Me.lblPosMomCap1.Name = "lblPosMomCap1"
        Me.lblPosMomCap1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPosMomCap1.Size = New System.Drawing.Size(218, 19)
        Me.lblPosMomCap1.TabIndex = 452
        Me.lblPosMomCap1.Text = "Positive Moment Capacity (kNm)"
        Me.ToolTip1.SetToolTip(Me.lblPosMomCap1, "The maximum positive moments in each span due to the design loads is given here")
        '
        '_txtPosMomCap2_10
        '
        Me._txtPosMomCap2_10.AcceptsReturn = True
        Me._txtPosMomCap2_10.BackColor = System.Drawing.Color.White
        Me._txtPosMomCap2_10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosMomCap2_10.ForeColor = System.Drawing.Color.Black
        Me._txtPosMomCap2_10.Location = New System.Drawing.Point(729, 294)
        Me._txtPosMomCap2_10.MaxLength = 0
        Me._txtPosMomCap2_10.Multiline = True
        Me._txtPosMomCap2_10.Name = "_txtPosMomCap2_10"
        Me._txtPosMomCap2_10.ReadOnly = True
        Me._txtPosMomCap2_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosMomCap2_10.Size = New System.Drawing.Size(57, 19)
        Me._txtPosMomCap2_10.TabIndex = 473
        Me._txtPosMomCap2_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosMomCap2_10, "The maximum positive moments in each span due to the design loads is given here")
        Me._txtPosMomCap2_10.Visible = False
        '
        '_txtPosMomCap2_9
        '
        Me._txtPosMomCap2_9.AcceptsReturn = True
        Me._txtPosMomCap2_9.BackColor = System.Drawing.Color.White
        Me._txtPosMomCap2_9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosMomCap2_9.ForeColor = System.Drawing.Color.Black
        Me._txtPosMomCap2_9.Location = New System.Drawing.Point(673, 294)
        Me._txtPosMomCap2_9.MaxLength = 0
        Me._txtPosMomCap2_9.Multiline = True
        Me._txtPosMomCap2_9.Name = "_txtPosMomCap2_9"
        Me._txtPosMomCap2_9.ReadOnly = True
        Me._txtPosMomCap2_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosMomCap2_9.Size = New System.Drawing.Size(57, 19)
        Me._txtPosMomCap2_9.TabIndex = 472
        Me._txtPosMomCap2_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosMomCap2_9, "The maximum positive moments in each span due to the design loads is given here")
        Me._txtPosMomCap2_9.Visible = False
        '
        '_txtPosMomCap2_8
        '
        Me._txtPosMomCap2_8.AcceptsReturn = True
        Me._txtPosMomCap2_8.BackColor = System.Drawing.Color.White
        Me._txtPosMomCap2_8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosMomCap2_8.ForeColor = System.Drawing.Color.Black
        Me._txtPosMomCap2_8.Location = New System.Drawing.Point(617, 294)
        Me._txtPosMomCap2_8.MaxLength = 0
        Me._txtPosMomCap2_8.Multiline = True
        Me._txtPosMomCap2_8.Name = "_txtPosMomCap2_8"
        Me._txtPosMomCap2_8.ReadOnly = True
        Me._txtPosMomCap2_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosMomCap2_8.Size = New System.Drawing.Size(57, 19)
        Me._txtPosMomCap2_8.TabIndex = 471
        Me._txtPosMomCap2_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosMomCap2_8, "The maximum positive moments in each span due to the design loads is given here")
        Me._txtPosMomCap2_8.Visible = False
        '
        '_txtPosMomCap2_7
        '
        Me._txtPosMomCap2_7.AcceptsReturn = True
        Me._txtPosMomCap2_7.BackColor = System.Drawing.Color.White
        Me._txtPosMomCap2_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosMomCap2_7.ForeColor = System.Drawing.Color.Black
        Me._txtPosMomCap2_7.Location = New System.Drawing.Point(561, 294)
        Me._txtPosMomCap2_7.MaxLength = 0
        Me._txtPosMomCap2_7.Multiline = True
        Me._txtPosMomCap2_7.Name = "_txtPosMomCap2_7"
        Me._txtPosMomCap2_7.ReadOnly = True
        Me._txtPosMomCap2_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosMomCap2_7.Size = New System.Drawing.Size(57, 19)
        Me._txtPosMomCap2_7.TabIndex = 470
        Me._txtPosMomCap2_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosMomCap2_7, "The maximum positive moments in each span due to the design loads is given here")
        Me._txtPosMomCap2_7.Visible = False
        '
        '_txtPosMomCap2_6
        '
        Me._txtPosMomCap2_6.AcceptsReturn = True
        Me._txtPosMomCap2_6.BackColor = System.Drawing.Color.White
        Me._txtPosMomCap2_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosMomCap2_6.ForeColor = System.Drawing.Color.Black
        Me._txtPosMomCap2_6.Location = New System.Drawing.Point(505, 294)
        Me._txtPosMomCap2_6.MaxLength = 0
        Me._txtPosMomCap2_6.Multiline = True
        Me._txtPosMomCap2_6.Name = "_txtPosMomCap2_6"
        Me._txtPosMomCap2_6.ReadOnly = True
        Me._txtPosMomCap2_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosMomCap2_6.Size = New System.Drawing.Size(57, 19)
        Me._txtPosMomCap2_6.TabIndex = 469
        Me._txtPosMomCap2_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosMomCap2_6, "The maximum positive moments in each span due to the design loads is given here")
        Me._txtPosMomCap2_6.Visible = False
        '
        '_txtPosMomCap2_5
        '
        Me._txtPosMomCap2_5.AcceptsReturn = True
        Me._txtPosMomCap2_5.BackColor = System.Drawing.Color.White
        Me._txtPosMomCap2_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosMomCap2_5.ForeColor = System.Drawing.Color.Black
        Me._txtPosMomCap2_5.Location = New System.Drawing.Point(449, 294)
        Me._txtPosMomCap2_5.MaxLength = 0
        Me._txtPosMomCap2_5.Multiline = True
        Me._txtPosMomCap2_5.Name = "_txtPosMomCap2_5"
        Me._txtPosMomCap2_5.ReadOnly = True
        Me._txtPosMomCap2_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosMomCap2_5.Size = New System.Drawing.Size(57, 19)
        Me._txtPosMomCap2_5.TabIndex = 468
        Me._txtPosMomCap2_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosMomCap2_5, "The maximum positive moments in each span due to the design loads is given here")
        Me._txtPosMomCap2_5.Visible = False
        '
        '_txtPosMomCap2_4
        '
        Me._txtPosMomCap2_4.AcceptsReturn = True
        Me._txtPosMomCap2_4.BackColor = System.Drawing.Color.White
        Me._txtPosMomCap2_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosMomCap2_4.ForeColor = System.Drawing.Color.Black
        Me._txtPosMomCap2_4.Location = New System.Drawing.Point(393, 294)
        Me._txtPosMomCap2_4.MaxLength = 0
        Me._txtPosMomCap2_4.Multiline = True
        Me._txtPosMomCap2_4.Name = "_txtPosMomCap2_4"
        Me._txtPosMomCap2_4.ReadOnly = True
        Me._txtPosMomCap2_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosMomCap2_4.Size = New System.Drawing.Size(57, 19)
        Me._txtPosMomCap2_4.TabIndex = 467
        Me._txtPosMomCap2_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosMomCap2_4, "The maximum positive moments in each span due to the design loads is given here")
        Me._txtPosMomCap2_4.Visible = False
        '
        '_txtPosMomCap2_3
        '
        Me._txtPosMomCap2_3.AcceptsReturn = True
        Me._txtPosMomCap2_3.BackColor = System.Drawing.Color.White
        Me._txtPosMomCap2_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosMomCap2_3.ForeColor = System.Drawing.Color.Black
        Me._txtPosMomCap2_3.Location = New System.Drawing.Point(337, 294)
        Me._txtPosMomCap2_3.MaxLength = 0
        Me._txtPosMomCap2_3.Multiline = True
        Me._txtPosMomCap2_3.Name = "_txtPosMomCap2_3"
        Me._txtPosMomCap2_3.ReadOnly = True
        Me._txtPosMomCap2_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosMomCap2_3.Size = New System.Drawing.Size(57, 19)
        Me._txtPosMomCap2_3.TabIndex = 466
        Me._txtPosMomCap2_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosMomCap2_3, "The maximum positive moments in each span due to the design loads is given here")
        Me._txtPosMomCap2_3.Visible = False
        '
        '_txtPosMomCap2_2
        '
        Me._txtPosMomCap2_2.AcceptsReturn = True
        Me._txtPosMomCap2_2.BackColor = System.Drawing.Color.White
        Me._txtPosMomCap2_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosMomCap2_2.ForeColor = System.Drawing.Color.Black
        Me._txtPosMomCap2_2.Location = New System.Drawing.Point(281, 294)
        Me._txtPosMomCap2_2.MaxLength = 0
        Me._txtPosMomCap2_2.Multiline = True
        Me._txtPosMomCap2_2.Name = "_txtPosMomCap2_2"
        Me._txtPosMomCap2_2.ReadOnly = True
        Me._txtPosMomCap2_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosMomCap2_2.Size = New System.Drawing.Size(57, 19)
        Me._txtPosMomCap2_2.TabIndex = 465
        Me._txtPosMomCap2_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosMomCap2_2, "The maximum positive moments in each span due to the design loads is given here")
        Me._txtPosMomCap2_2.Visible = False
        '
        '_txtPosMomCap2_1
        '
        Me._txtPosMomCap2_1.AcceptsReturn = True
        Me._txtPosMomCap2_1.BackColor = System.Drawing.Color.White
        Me._txtPosMomCap2_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosMomCap2_1.ForeColor = System.Drawing.Color.Black
        Me._txtPosMomCap2_1.Location = New System.Drawing.Point(225, 294)
        Me._txtPosMomCap2_1.MaxLength = 0
        Me._txtPosMomCap2_1.Multiline = True
        Me._txtPosMomCap2_1.Name = "_txtPosMomCap2_1"
        Me._txtPosMomCap2_1.ReadOnly = True
        Me._txtPosMomCap2_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosMomCap2_1.Size = New System.Drawing.Size(57, 19)
        Me._txtPosMomCap2_1.TabIndex = 464
        Me._txtPosMomCap2_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosMomCap2_1, "The maximum positive moments in each span due to the design loads is given here")
        Me._txtPosMomCap2_1.Visible = False
        '
        'lblPosMomCap2
        '
        Me.lblPosMomCap2.BackColor = System.Drawing.Color.Transparent
        Me.lblPosMomCap2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPosMomCap2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPosMomCap2.ForeColor = System.Drawing.Color.Black
        Me.lblPosMomCap2.Location = New System.Drawing.Point(8, 294)
        Me.lblPosMomCap2.Name = "lblPosMomCap2"
        Me.lblPosMomCap2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPosMomCap2.Size = New System.Drawing.Size(218, 19)
        Me.lblPosMomCap2.TabIndex = 474
        Me.lblPosMomCap2.Text = "Positive Mom Capacity (kNm) - Stg II"
        Me.ToolTip1.SetToolTip(Me.lblPosMomCap2, "The maximum positive moments in each span due to the design loads is given here")
        '
        '_txtNegMomCap1_11
        '
        Me._txtNegMomCap1_11.AcceptsReturn = True
        Me._txtNegMomCap1_11.BackColor = System.Drawing.Color.White
        Me._txtNegMomCap1_11.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtNegMomCap1_11.ForeColor = System.Drawing.Color.Black
        Me._txtNegMomCap1_11.Location = New System.Drawing.Point(758, 383)
        Me._txtNegMomCap1_11.MaxLength = 0
        Me._txtNegMomCap1_11.Multiline = True
        Me._txtNegMomCap1_11.Name = "_txtNegMomCap1_11"
        Me._txtNegMomCap1_11.ReadOnly = True
        Me._txtNegMomCap1_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtNegMomCap1_11.Size = New System.Drawing.Size(57, 19)
        Me._txtNegMomCap1_11.TabIndex = 618
        Me._txtNegMomCap1_11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtNegMomCap1_11, "The negative moment capacity of the deck is given here.")
        Me._txtNegMomCap1_11.Visible = False
        '
        '_txtNegMomCap1_10
        '
        Me._txtNegMomCap1_10.AcceptsReturn = True
        Me._txtNegMomCap1_10.BackColor = System.Drawing.Color.White
        Me._txtNegMomCap1_10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtNegMomCap1_10.ForeColor = System.Drawing.Color.Black
        Me._txtNegMomCap1_10.Location = New System.Drawing.Point(702, 383)
        Me._txtNegMomCap1_10.MaxLength = 0
        Me._txtNegMomCap1_10.Multiline = True
        Me._txtNegMomCap1_10.Name = "_txtNegMomCap1_10"
        Me._txtNegMomCap1_10.ReadOnly = True
        Me._txtNegMomCap1_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtNegMomCap1_10.Size = New System.Drawing.Size(57, 19)
        Me._txtNegMomCap1_10.TabIndex = 616
        Me._txtNegMomCap1_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtNegMomCap1_10, "The negative moment capacity of the deck is given here.")
        Me._txtNegMomCap1_10.Visible = False
        '
        '_txtNegMomCap1_9
        '
        Me._txtNegMomCap1_9.AcceptsReturn = True
        Me._txtNegMomCap1_9.BackColor = System.Drawing.Color.White
        Me._txtNegMomCap1_9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtNegMomCap1_9.ForeColor = System.Drawing.Color.Black
        Me._txtNegMomCap1_9.Location = New System.Drawing.Point(646, 383)
        Me._txtNegMomCap1_9.MaxLength = 0
        Me._txtNegMomCap1_9.Multiline = True
        Me._txtNegMomCap1_9.Name = "_txtNegMomCap1_9"
        Me._txtNegMomCap1_9.ReadOnly = True
        Me._txtNegMomCap1_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtNegMomCap1_9.Size = New System.Drawing.Size(57, 19)
        Me._txtNegMomCap1_9.TabIndex = 614
        Me._txtNegMomCap1_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtNegMomCap1_9, "The negative moment capacity of the deck is given here.")
        Me._txtNegMomCap1_9.Visible = False
        '
        '_txtNegMomCap1_8
        '
        Me._txtNegMomCap1_8.AcceptsReturn = True
        Me._txtNegMomCap1_8.BackColor = System.Drawing.Color.White
        Me._txtNegMomCap1_8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtNegMomCap1_8.ForeColor = System.Drawing.Color.Black
        Me._txtNegMomCap1_8.Location = New System.Drawing.Point(590, 383)
        Me._txtNegMomCap1_8.MaxLength = 0
        Me._txtNegMomCap1_8.Multiline = True
        Me._txtNegMomCap1_8.Name = "_txtNegMomCap1_8"
        Me._txtNegMomCap1_8.ReadOnly = True
        Me._txtNegMomCap1_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtNegMomCap1_8.Size = New System.Drawing.Size(57, 19)
        Me._txtNegMomCap1_8.TabIndex = 612
        Me._txtNegMomCap1_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtNegMomCap1_8, "The negative moment capacity of the deck is given here.")
        Me._txtNegMomCap1_8.Visible = False
        '
        '_txtNegMomCap1_7
        '
        Me._txtNegMomCap1_7.AcceptsReturn = True
        Me._txtNegMomCap1_7.BackColor = System.Drawing.Color.White
        Me._txtNegMomCap1_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtNegMomCap1_7.ForeColor = System.Drawing.Color.Black
        Me._txtNegMomCap1_7.Location = New System.Drawing.Point(534, 383)
        Me._txtNegMomCap1_7.MaxLength = 0
        Me._txtNegMomCap1_7.Multiline = True
        Me._txtNegMomCap1_7.Name = "_txtNegMomCap1_7"
        Me._txtNegMomCap1_7.ReadOnly = True
        Me._txtNegMomCap1_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtNegMomCap1_7.Size = New System.Drawing.Size(57, 19)
        Me._txtNegMomCap1_7.TabIndex = 610
        Me._txtNegMomCap1_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtNegMomCap1_7, "The negative moment capacity of the deck is given here.")
        Me._txtNegMomCap1_7.Visible = False
        '
        '_txtNegMomCap1_6
        '
        Me._txtNegMomCap1_6.AcceptsReturn = True
        Me._txtNegMomCap1_6.BackColor = System.Drawing.Color.White
        Me._txtNegMomCap1_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtNegMomCap1_6.ForeColor = System.Drawing.Color.Black
        Me._txtNegMomCap1_6.Location = New System.Drawing.Point(478, 383)
        Me._txtNegMomCap1_6.MaxLength = 0
        Me._txtNegMomCap1_6.Multiline = True
        Me._txtNegMomCap1_6.Name = "_txtNegMomCap1_6"
        Me._txtNegMomCap1_6.ReadOnly = True
        Me._txtNegMomCap1_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtNegMomCap1_6.Size = New System.Drawing.Size(57, 19)
        Me._txtNegMomCap1_6.TabIndex = 608
        Me._txtNegMomCap1_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtNegMomCap1_6, "The negative moment capacity of the deck is given here.")
        Me._txtNegMomCap1_6.Visible = False
        '
        '_txtNegMomCap1_5
        '
        Me._txtNegMomCap1_5.AcceptsReturn = True
        Me._txtNegMomCap1_5.BackColor = System.Drawing.Color.White
        Me._txtNegMomCap1_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtNegMomCap1_5.ForeColor = System.Drawing.Color.Black
        Me._txtNegMomCap1_5.Location = New System.Drawing.Point(422, 383)
        Me._txtNegMomCap1_5.MaxLength = 0
        Me._txtNegMomCap1_5.Multiline = True
        Me._txtNegMomCap1_5.Name = "_txtNegMomCap1_5"
        Me._txtNegMomCap1_5.ReadOnly = True
        Me._txtNegMomCap1_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtNegMomCap1_5.Size = New System.Drawing.Size(57, 19)
        Me._txtNegMomCap1_5.TabIndex = 606
        Me._txtNegMomCap1_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtNegMomCap1_5, "The negative moment capacity of the deck is given here.")
        Me._txtNegMomCap1_5.Visible = False
        '
        '_txtNegMomCap1_4
        '
        Me._txtNegMomCap1_4.AcceptsReturn = True
        Me._txtNegMomCap1_4.BackColor = System.Drawing.Color.White
        Me._txtNegMomCap1_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtNegMomCap1_4.ForeColor = System.Drawing.Color.Black
        Me._txtNegMomCap1_4.Location = New System.Drawing.Point(366, 383)
        Me._txtNegMomCap1_4.MaxLength = 0
        Me._txtNegMomCap1_4.Multiline = True
        Me._txtNegMomCap1_4.Name = "_txtNegMomCap1_4"
        Me._txtNegMomCap1_4.ReadOnly = True
        Me._txtNegMomCap1_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtNegMomCap1_4.Size = New System.Drawing.Size(57, 19)
        Me._txtNegMomCap1_4.TabIndex = 604
        Me._txtNegMomCap1_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtNegMomCap1_4, "The negative moment capacity of the deck is given here.")
        Me._txtNegMomCap1_4.Visible = False
        '
        '_txtNegMomCap1_3
        '
        Me._txtNegMomCap1_3.AcceptsReturn = True
        Me._txtNegMomCap1_3.BackColor = System.Drawing.Color.White
        Me._txtNegMomCap1_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtNegMomCap1_3.ForeColor = System.Drawing.Color.Black
        Me._txtNegMomCap1_3.Location = New System.Drawing.Point(310, 383)
        Me._txtNegMomCap1_3.MaxLength = 0
        Me._txtNegMomCap1_3.Multiline = True
        Me._txtNegMomCap1_3.Name = "_txtNegMomCap1_3"
        Me._txtNegMomCap1_3.ReadOnly = True
        Me._txtNegMomCap1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtNegMomCap1_3.Size = New System.Drawing.Size(57, 19)
        Me._txtNegMomCap1_3.TabIndex = 602
        Me._txtNegMomCap1_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtNegMomCap1_3, "The negative moment capacity of the deck is given here.")
        Me._txtNegMomCap1_3.Visible = False
        '
        '_txtNegMomCap1_2
        '
        Me._txtNegMomCap1_2.AcceptsReturn = True
        Me._txtNegMomCap1_2.BackColor = System.Drawing.Color.White
        Me._txtNegMomCap1_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtNegMomCap1_2.ForeColor = System.Drawing.Color.Black
        Me._txtNegMomCap1_2.Location = New System.Drawing.Point(254, 383)
        Me._txtNegMomCap1_2.MaxLength = 0
        Me._txtNegMomCap1_2.Multiline = True
        Me._txtNegMomCap1_2.Name = "_txtNegMomCap1_2"
        Me._txtNegMomCap1_2.ReadOnly = True
        Me._txtNegMomCap1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtNegMomCap1_2.Size = New System.Drawing.Size(57, 19)
        Me._txtNegMomCap1_2.TabIndex = 600
        Me._txtNegMomCap1_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtNegMomCap1_2, "The negative moment capacity of the deck is given here.")
        Me._txtNegMomCap1_2.Visible = False
        '
        '_txtNegMomCap1_1
        '
        Me._txtNegMomCap1_1.AcceptsReturn = True
        Me._txtNegMomCap1_1.BackColor = System.Drawing.Color.White
        Me._txtNegMomCap1_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtNegMomCap1_1.ForeColor = System.Drawing.Color.Black
        Me._txtNegMomCap1_1.Location = New System.Drawing.Point(198, 383)
        Me._txtNegMomCap1_1.MaxLength = 0
        Me._txtNegMomCap1_1.Multiline = True
        Me._txtNegMomCap1_1.Name = "_txtNegMomCap1_1"
        Me._txtNegMomCap1_1.ReadOnly = True
        Me._txtNegMomCap1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtNegMomCap1_1.Size = New System.Drawing.Size(57, 19)
        Me._txtNegMomCap1_1.TabIndex = 598
        Me._txtNegMomCap1_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtNegMomCap1_1, "The negative moment capacity of the deck is given here.")
        '
        '_txtNegMom2b_11
        '
        Me._txtNegMom2b_11.AcceptsReturn = True
        Me._txtNegMom2b_11.BackColor = System.Drawing.Color.White
        Me._txtNegMom2b_11.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtNegMom2b_11.ForeColor = System.Drawing.Color.Black
        Me._txtNegMom2b_11.Location = New System.Drawing.Point(758, 367)
        Me._txtNegMom2b_11.MaxLength = 0
        Me._txtNegMom2b_11.Multiline = True
        Me._txtNegMom2b_11.Name = "_txtNegMom2b_11"
        Me._txtNegMom2b_11.ReadOnly = True
        Me._txtNegMom2b_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtNegMom2b_11.Size = New System.Drawing.Size(57, 19)
        Me._txtNegMom2b_11.TabIndex = 617
        Me._txtNegMom2b_11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtNegMom2b_11, "The maximum negative moment at supports due to Stage IIb design loads is given he" & _
        "re.")
        Me._txtNegMom2b_11.Visible = False
        '
        '_txtNegMom2b_10
        '
        Me._txtNegMom2b_10.AcceptsReturn = True
        Me._txtNegMom2b_10.BackColor = System.Drawing.Color.White
        Me._txtNegMom2b_10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtNegMom2b_10.ForeColor = System.Drawing.Color.Black
        Me._txtNegMom2b_10.Location = New System.Drawing.Point(702, 367)
        Me._txtNegMom2b_10.MaxLength = 0
        Me._txtNegMom2b_10.Multiline = True
        Me._txtNegMom2b_10.Name = "_txtNegMom2b_10"
        Me._txtNegMom2b_10.ReadOnly = True
        Me._txtNegMom2b_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtNegMom2b_10.Size = New System.Drawing.Size(57, 19)
        Me._txtNegMom2b_10.TabIndex = 615
        Me._txtNegMom2b_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtNegMom2b_10, "The maximum negative moment at supports due to Stage IIb design loads is given he" & _
        "re.")
        Me._txtNegMom2b_10.Visible = False
        '
        '_txtNegMom2b_9
        '
        Me._txtNegMom2b_9.AcceptsReturn = True
        Me._txtNegMom2b_9.BackColor = System.Drawing.Color.White
        Me._txtNegMom2b_9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtNegMom2b_9.ForeColor = System.Drawing.Color.Black
        Me._txtNegMom2b_9.Location = New System.Drawing.Point(646, 367)
        Me._txtNegMom2b_9.MaxLength = 0
        Me._txtNegMom2b_9.Multiline = True
        Me._txtNegMom2b_9.Name = "_txtNegMom2b_9"
        Me._txtNegMom2b_9.ReadOnly = True
        Me._txtNegMom2b_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtNegMom2b_9.Size = New System.Drawing.Size(57, 19)
        Me._txtNegMom2b_9.TabIndex = 613
        Me._txtNegMom2b_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtNegMom2b_9, "The maximum negative moment at supports due to Stage IIb design loads is given he" & _
        "re.")
        Me._txtNegMom2b_9.Visible = False
        '
        '_txtNegMom2b_8
        '
        Me._txtNegMom2b_8.AcceptsReturn = True
        Me._txtNegMom2b_8.BackColor = System.Drawing.Color.White
        Me._txtNegMom2b_8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtNegMom2b_8.ForeColor = System.Drawing.Color.Black
        Me._txtNegMom2b_8.Location = New System.Drawing.Point(590, 367)
        Me._txtNegMom2b_8.MaxLength = 0
        Me._txtNegMom2b_8.Multiline = True
        Me._txtNegMom2b_8.Name = "_txtNegMom2b_8"
        Me._txtNegMom2b_8.ReadOnly = True
        Me._txtNegMom2b_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtNegMom2b_8.Size = New System.Drawing.Size(57, 19)
        Me._txtNegMom2b_8.TabIndex = 611
        Me._txtNegMom2b_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtNegMom2b_8, "The maximum negative moment at supports due to Stage IIb design loads is given he" & _
        "re.")
        Me._txtNegMom2b_8.Visible = False
        '
        '_txtNegMom2b_7
        '
        Me._txtNegMom2b_7.AcceptsReturn = True
        Me._txtNegMom2b_7.BackColor = System.Drawing.Color.White
        Me._txtNegMom2b_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtNegMom2b_7.ForeColor = System.Drawing.Color.Black
        Me._txtNegMom2b_7.Location = New System.Drawing.Point(534, 367)
        Me._txtNegMom2b_7.MaxLength = 0
        Me._txtNegMom2b_7.Multiline = True
        Me._txtNegMom2b_7.Name = "_txtNegMom2b_7"
        Me._txtNegMom2b_7.ReadOnly = True
        Me._txtNegMom2b_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtNegMom2b_7.Size = New System.Drawing.Size(57, 19)
        Me._txtNegMom2b_7.TabIndex = 609
        Me._txtNegMom2b_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtNegMom2b_7, "The maximum negative moment at supports due to Stage IIb design loads is given he" & _
        "re.")
        Me._txtNegMom2b_7.Visible = False
        '
        '_txtNegMom2b_6
        '
        Me._txtNegMom2b_6.AcceptsReturn = True
        Me._txtNegMom2b_6.BackColor = System.Drawing.Color.White
        Me._txtNegMom2b_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtNegMom2b_6.ForeColor = System.Drawing.Color.Black
        Me._txtNegMom2b_6.Location = New System.Drawing.Point(478, 367)
        Me._txtNegMom2b_6.MaxLength = 0
        Me._txtNegMom2b_6.Multiline = True
        Me._txtNegMom2b_6.Name = "_txtNegMom2b_6"
        Me._txtNegMom2b_6.ReadOnly = True
        Me._txtNegMom2b_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtNegMom2b_6.Size = New System.Drawing.Size(57, 19)
        Me._txtNegMom2b_6.TabIndex = 607
        Me._txtNegMom2b_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtNegMom2b_6, "The maximum negative moment at supports due to Stage IIb design loads is given he" & _
        "re.")
        Me._txtNegMom2b_6.Visible = False
        '
        '_txtNegMom2b_5
        '
        Me._txtNegMom2b_5.AcceptsReturn = True
        Me._txtNegMom2b_5.BackColor = System.Drawing.Color.White
        Me._txtNegMom2b_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtNegMom2b_5.ForeColor = System.Drawing.Color.Black
        Me._txtNegMom2b_5.Location = New System.Drawing.Point(422, 367)
        Me._txtNegMom2b_5.MaxLength = 0
        Me._txtNegMom2b_5.Multiline = True
        Me._txtNegMom2b_5.Name = "_txtNegMom2b_5"
        Me._txtNegMom2b_5.ReadOnly = True
        Me._txtNegMom2b_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtNegMom2b_5.Size = New System.Drawing.Size(57, 19)
        Me._txtNegMom2b_5.TabIndex = 605
        Me._txtNegMom2b_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtNegMom2b_5, "The maximum negative moment at supports due to Stage IIb design loads is given he" & _
        "re.")
        Me._txtNegMom2b_5.Visible = False
        '
        '_txtNegMom2b_4
        '
        Me._txtNegMom2b_4.AcceptsReturn = True
        Me._txtNegMom2b_4.BackColor = System.Drawing.Color.White
        Me._txtNegMom2b_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtNegMom2b_4.ForeColor = System.Drawing.Color.Black
        Me._txtNegMom2b_4.Location = New System.Drawing.Point(366, 367)
        Me._txtNegMom2b_4.MaxLength = 0
        Me._txtNegMom2b_4.Multiline = True
        Me._txtNegMom2b_4.Name = "_txtNegMom2b_4"
        Me._txtNegMom2b_4.ReadOnly = True
        Me._txtNegMom2b_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtNegMom2b_4.Size = New System.Drawing.Size(57, 19)
        Me._txtNegMom2b_4.TabIndex = 603
        Me._txtNegMom2b_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtNegMom2b_4, "The maximum negative moment at supports due to Stage IIb design loads is given he" & _
        "re.")
        Me._txtNegMom2b_4.Visible = False
        '
        '_txtNegMom2b_3
        '
        Me._txtNegMom2b_3.AcceptsReturn = True
        Me._txtNegMom2b_3.BackColor = System.Drawing.Color.White
        Me._txtNegMom2b_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtNegMom2b_3.ForeColor = System.Drawing.Color.Black
        Me._txtNegMom2b_3.Location = New System.Drawing.Point(310, 367)
        Me._txtNegMom2b_3.MaxLength = 0
        Me._txtNegMom2b_3.Multiline = True
        Me._txtNegMom2b_3.Name = "_txtNegMom2b_3"
        Me._txtNegMom2b_3.ReadOnly = True
        Me._txtNegMom2b_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtNegMom2b_3.Size = New System.Drawing.Size(57, 19)
        Me._txtNegMom2b_3.TabIndex = 601
        Me._txtNegMom2b_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtNegMom2b_3, "The maximum negative moment at supports due to Stage IIb design loads is given he" & _
        "re.")
        Me._txtNegMom2b_3.Visible = False
        '
        '_txtNegMom2b_2
        '
        Me._txtNegMom2b_2.AcceptsReturn = True
        Me._txtNegMom2b_2.BackColor = System.Drawing.Color.White
        Me._txtNegMom2b_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtNegMom2b_2.ForeColor = System.Drawing.Color.Black
        Me._txtNegMom2b_2.Location = New System.Drawing.Point(254, 367)
        Me._txtNegMom2b_2.MaxLength = 0
        Me._txtNegMom2b_2.Multiline = True
        Me._txtNegMom2b_2.Name = "_txtNegMom2b_2"
        Me._txtNegMom2b_2.ReadOnly = True
        Me._txtNegMom2b_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtNegMom2b_2.Size = New System.Drawing.Size(57, 19)
        Me._txtNegMom2b_2.TabIndex = 599
        Me._txtNegMom2b_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtNegMom2b_2, "The maximum negative moment at supports due to Stage IIb design loads is given he" & _
        "re.")
        Me._txtNegMom2b_2.Visible = False
        '
        '_txtNegMom2b_1
        '
        Me._txtNegMom2b_1.AcceptsReturn = True
        Me._txtNegMom2b_1.BackColor = System.Drawing.Color.White
        Me._txtNegMom2b_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtNegMom2b_1.ForeColor = System.Drawing.Color.Black
        Me._txtNegMom2b_1.Location = New System.Drawing.Point(198, 367)
        Me._txtNegMom2b_1.MaxLength = 0
        Me._txtNegMom2b_1.Multiline = True
        Me._txtNegMom2b_1.Name = "_txtNegMom2b_1"
        Me._txtNegMom2b_1.ReadOnly = True
        Me._txtNegMom2b_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtNegMom2b_1.Size = New System.Drawing.Size(57, 19)
        Me._txtNegMom2b_1.TabIndex = 597
        Me._txtNegMom2b_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtNegMom2b_1, "The maximum negative moment at supports due to Stage IIb design loads is given he" & _
        "re.")
        '
        '_txtNegMomCap2_11
        '
        Me._txtNegMomCap2_11.AcceptsReturn = True
        Me._txtNegMomCap2_11.BackColor = System.Drawing.Color.White
        Me._txtNegMomCap2_11.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtNegMomCap2_11.ForeColor = System.Drawing.Color.Black
        Me._txtNegMomCap2_11.Location = New System.Drawing.Point(758, 400)
        Me._txtNegMomCap2_11.MaxLength = 0
        Me._txtNegMomCap2_11.Multiline = True
        Me._txtNegMomCap2_11.Name = "_txtNegMomCap2_11"
        Me._txtNegMomCap2_11.ReadOnly = True
        Me._txtNegMomCap2_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtNegMomCap2_11.Size = New System.Drawing.Size(57, 19)
        Me._txtNegMomCap2_11.TabIndex = 630
        Me._txtNegMomCap2_11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtNegMomCap2_11, "The negative moment capacity of the deck for Stage II is given here.")
        Me._txtNegMomCap2_11.Visible = False
        '
        '_txtNegMomCap2_10
        '
        Me._txtNegMomCap2_10.AcceptsReturn = True
        Me._txtNegMomCap2_10.BackColor = System.Drawing.Color.White
        Me._txtNegMomCap2_10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtNegMomCap2_10.ForeColor = System.Drawing.Color.Black
        Me._txtNegMomCap2_10.Location = New System.Drawing.Point(702, 400)
        Me._txtNegMomCap2_10.MaxLength = 0
        Me._txtNegMomCap2_10.Multiline = True
        Me._txtNegMomCap2_10.Name = "_txtNegMomCap2_10"
        Me._txtNegMomCap2_10.ReadOnly = True
        Me._txtNegMomCap2_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtNegMomCap2_10.Size = New System.Drawing.Size(57, 19)
        Me._txtNegMomCap2_10.TabIndex = 629
        Me._txtNegMomCap2_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtNegMomCap2_10, "The negative moment capacity of the deck for Stage II is given here.")
        Me._txtNegMomCap2_10.Visible = False
        '
        '_txtNegMomCap2_9
        '
        Me._txtNegMomCap2_9.AcceptsReturn = True
        Me._txtNegMomCap2_9.BackColor = System.Drawing.Color.White
        Me._txtNegMomCap2_9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtNegMomCap2_9.ForeColor = System.Drawing.Color.Black
        Me._txtNegMomCap2_9.Location = New System.Drawing.Point(646, 400)
        Me._txtNegMomCap2_9.MaxLength = 0
        Me._txtNegMomCap2_9.Multiline = True
        Me._txtNegMomCap2_9.Name = "_txtNegMomCap2_9"
        Me._txtNegMomCap2_9.ReadOnly = True
        Me._txtNegMomCap2_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtNegMomCap2_9.Size = New System.Drawing.Size(57, 19)
        Me._txtNegMomCap2_9.TabIndex = 628
        Me._txtNegMomCap2_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtNegMomCap2_9, "The negative moment capacity of the deck for Stage II is given here.")
        Me._txtNegMomCap2_9.Visible = False
        '
        '_txtNegMomCap2_8
        '
        Me._txtNegMomCap2_8.AcceptsReturn = True
        Me._txtNegMomCap2_8.BackColor = System.Drawing.Color.White
        Me._txtNegMomCap2_8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtNegMomCap2_8.ForeColor = System.Drawing.Color.Black
        Me._txtNegMomCap2_8.Location = New System.Drawing.Point(590, 400)
        Me._txtNegMomCap2_8.MaxLength = 0
        Me._txtNegMomCap2_8.Multiline = True
        Me._txtNegMomCap2_8.Name = "_txtNegMomCap2_8"
        Me._txtNegMomCap2_8.ReadOnly = True
        Me._txtNegMomCap2_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtNegMomCap2_8.Size = New System.Drawing.Size(57, 19)
        Me._txtNegMomCap2_8.TabIndex = 627
        Me._txtNegMomCap2_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtNegMomCap2_8, "The negative moment capacity of the deck for Stage II is given here.")
        Me._txtNegMomCap2_8.Visible = False
        '
        '_txtNegMomCap2_7
        '
        Me._txtNegMomCap2_7.AcceptsReturn = True
        Me._txtNegMomCap2_7.BackColor = System.Drawing.Color.White
        Me._txtNegMomCap2_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtNegMomCap2_7.ForeColor = System.Drawing.Color.Black
        Me._txtNegMomCap2_7.Location = New System.Drawing.Point(534, 400)
        Me._txtNegMomCap2_7.MaxLength = 0
        Me._txtNegMomCap2_7.Multiline = True
        Me._txtNegMomCap2_7.Name = "_txtNegMomCap2_7"
        Me._txtNegMomCap2_7.ReadOnly = True
        Me._txtNegMomCap2_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtNegMomCap2_7.Size = New System.Drawing.Size(57, 19)
        Me._txtNegMomCap2_7.TabIndex = 626
        Me._txtNegMomCap2_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtNegMomCap2_7, "The negative moment capacity of the deck for Stage II is given here.")
        Me._txtNegMomCap2_7.Visible = False
        '
        '_txtNegMomCap2_6
        '
        Me._txtNegMomCap2_6.AcceptsReturn = True
        Me._txtNegMomCap2_6.BackColor = System.Drawing.Color.White
        Me._txtNegMomCap2_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtNegMomCap2_6.ForeColor = System.Drawing.Color.Black
        Me._txtNegMomCap2_6.Location = New System.Drawing.Point(478, 400)
        Me._txtNegMomCap2_6.MaxLength = 0
        Me._txtNegMomCap2_6.Multiline = True
        Me._txtNegMomCap2_6.Name = "_txtNegMomCap2_6"
        Me._txtNegMomCap2_6.ReadOnly = True
        Me._txtNegMomCap2_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtNegMomCap2_6.Size = New System.Drawing.Size(57, 19)
        Me._txtNegMomCap2_6.TabIndex = 625
        Me._txtNegMomCap2_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtNegMomCap2_6, "The negative moment capacity of the deck for Stage II is given here.")
        Me._txtNegMomCap2_6.Visible = False
        '
        '_txtNegMomCap2_5
        '
        Me._txtNegMomCap2_5.AcceptsReturn = True
        Me._txtNegMomCap2_5.BackColor = System.Drawing.Color.White
        Me._txtNegMomCap2_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtNegMomCap2_5.ForeColor = System.Drawing.Color.Black
        Me._txtNegMomCap2_5.Location = New System.Drawing.Point(422, 400)
        Me._txtNegMomCap2_5.MaxLength = 0
        Me._txtNegMomCap2_5.Multiline = True
        Me._txtNegMomCap2_5.Name = "_txtNegMomCap2_5"
        Me._txtNegMomCap2_5.ReadOnly = True
        Me._txtNegMomCap2_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtNegMomCap2_5.Size = New System.Drawing.Size(57, 19)
        Me._txtNegMomCap2_5.TabIndex = 624
        Me._txtNegMomCap2_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtNegMomCap2_5, "The negative moment capacity of the deck for Stage II is given here.")
        Me._txtNegMomCap2_5.Visible = False
        '
        '_txtNegMomCap2_4
        '
        Me._txtNegMomCap2_4.AcceptsReturn = True
        Me._txtNegMomCap2_4.BackColor = System.Drawing.Color.White
        Me._txtNegMomCap2_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtNegMomCap2_4.ForeColor = System.Drawing.Color.Black
        Me._txtNegMomCap2_4.Location = New System.Drawing.Point(366, 400)
        Me._txtNegMomCap2_4.MaxLength = 0
        Me._txtNegMomCap2_4.Multiline = True
        Me._txtNegMomCap2_4.Name = "_txtNegMomCap2_4"
        Me._txtNegMomCap2_4.ReadOnly = True
        Me._txtNegMomCap2_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtNegMomCap2_4.Size = New System.Drawing.Size(57, 19)
        Me._txtNegMomCap2_4.TabIndex = 623
        Me._txtNegMomCap2_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtNegMomCap2_4, "The negative moment capacity of the deck for Stage II is given here.")
        Me._txtNegMomCap2_4.Visible = False
        '
        '_txtNegMomCap2_3
        '
        Me._txtNegMomCap2_3.AcceptsReturn = True
        Me._txtNegMomCap2_3.BackColor = System.Drawing.Color.White
        Me._txtNegMomCap2_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtNegMomCap2_3.ForeColor = System.Drawing.Color.Black
        Me._txtNegMomCap2_3.Location = New System.Drawing.Point(310, 400)
        Me._txtNegMomCap2_3.MaxLength = 0
        Me._txtNegMomCap2_3.Multiline = True
        Me._txtNegMomCap2_3.Name = "_txtNegMomCap2_3"
        Me._txtNegMomCap2_3.ReadOnly = True
        Me._txtNegMomCap2_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtNegMomCap2_3.Size = New System.Drawing.Size(57, 19)
        Me._txtNegMomCap2_3.TabIndex = 622
    End Sub
End Class
