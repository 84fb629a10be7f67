Partial Class FormPointload
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart3()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormPointload))
		Me._txtloadwidth_5.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtloadwidth_5.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtloadwidth_5.Location = New System.Drawing.Point(488, 18)
		Me._txtloadwidth_5.MaxLength = 0
		Me._txtloadwidth_5.Multiline = True
		Me._txtloadwidth_5.Name = "_txtloadwidth_5"
		Me._txtloadwidth_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtloadwidth_5.Size = New System.Drawing.Size(57, 19)
		Me._txtloadwidth_5.TabIndex = 50
		Me._txtloadwidth_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me._txtloadwidth_5, "The width of the load along the span direction.")
		Me._txtloadwidth_5.Visible = False
		Me._txtloadwidth_6.AcceptsReturn = True
		Me._txtloadwidth_6.BackColor = System.Drawing.Color.White
		Me._txtloadwidth_6.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtloadwidth_6.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtloadwidth_6.Location = New System.Drawing.Point(544, 18)
		Me._txtloadwidth_6.MaxLength = 0
		Me._txtloadwidth_6.Multiline = True
		Me._txtloadwidth_6.Name = "_txtloadwidth_6"
		Me._txtloadwidth_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtloadwidth_6.Size = New System.Drawing.Size(57, 19)
		Me._txtloadwidth_6.TabIndex = 51
		Me._txtloadwidth_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me._txtloadwidth_6, "The width of the load along the span direction.")
		Me._txtloadwidth_6.Visible = False
		Me._txtloadwidth_7.AcceptsReturn = True
		Me._txtloadwidth_7.BackColor = System.Drawing.Color.White
		Me._txtloadwidth_7.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtloadwidth_7.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtloadwidth_7.Location = New System.Drawing.Point(600, 18)
		Me._txtloadwidth_7.MaxLength = 0
		Me._txtloadwidth_7.Multiline = True
		Me._txtloadwidth_7.Name = "_txtloadwidth_7"
		Me._txtloadwidth_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtloadwidth_7.Size = New System.Drawing.Size(57, 19)
		Me._txtloadwidth_7.TabIndex = 52
		Me._txtloadwidth_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me._txtloadwidth_7, "The width of the load along the span direction.")
		Me._txtloadwidth_7.Visible = False
		Me._txtloadwidth_8.AcceptsReturn = True
		Me._txtloadwidth_8.BackColor = System.Drawing.Color.White
		Me._txtloadwidth_8.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtloadwidth_8.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtloadwidth_8.Location = New System.Drawing.Point(656, 18)
		Me._txtloadwidth_8.MaxLength = 0
		Me._txtloadwidth_8.Multiline = True
		Me._txtloadwidth_8.Name = "_txtloadwidth_8"
		Me._txtloadwidth_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtloadwidth_8.Size = New System.Drawing.Size(57, 19)
		Me._txtloadwidth_8.TabIndex = 53
		Me._txtloadwidth_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me._txtloadwidth_8, "The width of the load along the span direction.")
		Me._txtloadwidth_8.Visible = False
		Me._txtloadwidth_9.AcceptsReturn = True
		Me._txtloadwidth_9.BackColor = System.Drawing.Color.White
		Me._txtloadwidth_9.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtloadwidth_9.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtloadwidth_9.Location = New System.Drawing.Point(712, 18)
		Me._txtloadwidth_9.MaxLength = 0
		Me._txtloadwidth_9.Multiline = True
		Me._txtloadwidth_9.Name = "_txtloadwidth_9"
		Me._txtloadwidth_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtloadwidth_9.Size = New System.Drawing.Size(57, 19)
		Me._txtloadwidth_9.TabIndex = 54
		Me._txtloadwidth_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me._txtloadwidth_9, "The width of the load along the span direction.")
		Me._txtloadwidth_9.Visible = False
		Me._txtloadlength_0.AcceptsReturn = True
		Me._txtloadlength_0.BackColor = System.Drawing.Color.White
		Me._txtloadlength_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtloadlength_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtloadlength_0.Location = New System.Drawing.Point(208, 42)
		Me._txtloadlength_0.MaxLength = 0
		Me._txtloadlength_0.Multiline = True
		Me._txtloadlength_0.Name = "_txtloadlength_0"
		Me._txtloadlength_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtloadlength_0.Size = New System.Drawing.Size(57, 19)
		Me._txtloadlength_0.TabIndex = 55
		Me._txtloadlength_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me._txtloadlength_0, "The length of the load perpendicular to the span direction.")
		Me._txtloadlength_0.Visible = False
		Me._txtloadlength_1.AcceptsReturn = True
		Me._txtloadlength_1.BackColor = System.Drawing.Color.White
		Me._txtloadlength_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtloadlength_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtloadlength_1.Location = New System.Drawing.Point(264, 42)
		Me._txtloadlength_1.MaxLength = 0
		Me._txtloadlength_1.Multiline = True
		Me._txtloadlength_1.Name = "_txtloadlength_1"
		Me._txtloadlength_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtloadlength_1.Size = New System.Drawing.Size(57, 19)
		Me._txtloadlength_1.TabIndex = 56
		Me._txtloadlength_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me._txtloadlength_1, "The length of the load perpendicular to the span direction.")
		Me._txtloadlength_1.Visible = False
		Me._txtloadlength_2.AcceptsReturn = True
		Me._txtloadlength_2.BackColor = System.Drawing.Color.White
		Me._txtloadlength_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtloadlength_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtloadlength_2.Location = New System.Drawing.Point(320, 42)
		Me._txtloadlength_2.MaxLength = 0
		Me._txtloadlength_2.Multiline = True
		Me._txtloadlength_2.Name = "_txtloadlength_2"
		Me._txtloadlength_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtloadlength_2.Size = New System.Drawing.Size(57, 19)
		Me._txtloadlength_2.TabIndex = 57
		Me._txtloadlength_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me._txtloadlength_2, "The length of the load perpendicular to the span direction.")
		Me._txtloadlength_2.Visible = False
		Me._txtloadlength_3.AcceptsReturn = True
		Me._txtloadlength_3.BackColor = System.Drawing.Color.White
		Me._txtloadlength_3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtloadlength_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtloadlength_3.Location = New System.Drawing.Point(376, 42)
		Me._txtloadlength_3.MaxLength = 0
		Me._txtloadlength_3.Multiline = True
		Me._txtloadlength_3.Name = "_txtloadlength_3"
		Me._txtloadlength_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtloadlength_3.Size = New System.Drawing.Size(57, 19)
		Me._txtloadlength_3.TabIndex = 58
		Me._txtloadlength_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me._txtloadlength_3, "The length of the load perpendicular to the span direction.")
		Me._txtloadlength_3.Visible = False
		Me._txtloadlength_4.AcceptsReturn = True
		Me._txtloadlength_4.BackColor = System.Drawing.Color.White
		Me._txtloadlength_4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtloadlength_4.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtloadlength_4.Location = New System.Drawing.Point(432, 42)
		Me._txtloadlength_4.MaxLength = 0
		Me._txtloadlength_4.Multiline = True
		Me._txtloadlength_4.Name = "_txtloadlength_4"
		Me._txtloadlength_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtloadlength_4.Size = New System.Drawing.Size(57, 19)
		Me._txtloadlength_4.TabIndex = 59
		Me._txtloadlength_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me._txtloadlength_4, "The length of the load perpendicular to the span direction.")
		Me._txtloadlength_4.Visible = False
		Me._txtloadlength_5.AcceptsReturn = True
		Me._txtloadlength_5.BackColor = System.Drawing.Color.White
		Me._txtloadlength_5.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtloadlength_5.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtloadlength_5.Location = New System.Drawing.Point(488, 42)
		Me._txtloadlength_5.MaxLength = 0
		Me._txtloadlength_5.Multiline = True
		Me._txtloadlength_5.Name = "_txtloadlength_5"
		Me._txtloadlength_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtloadlength_5.Size = New System.Drawing.Size(57, 19)
		Me._txtloadlength_5.TabIndex = 60
		Me._txtloadlength_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me._txtloadlength_5, "The length of the load perpendicular to the span direction.")
		Me._txtloadlength_5.Visible = False
		Me._txtloadlength_6.AcceptsReturn = True
		Me._txtloadlength_6.BackColor = System.Drawing.Color.White
		Me._txtloadlength_6.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtloadlength_6.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtloadlength_6.Location = New System.Drawing.Point(544, 42)
		Me._txtloadlength_6.MaxLength = 0
		Me._txtloadlength_6.Multiline = True
		Me._txtloadlength_6.Name = "_txtloadlength_6"
		Me._txtloadlength_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtloadlength_6.Size = New System.Drawing.Size(57, 19)
		Me._txtloadlength_6.TabIndex = 61
		Me._txtloadlength_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me._txtloadlength_6, "The length of the load perpendicular to the span direction.")
		Me._txtloadlength_6.Visible = False
		Me._txtloadlength_7.AcceptsReturn = True
		Me._txtloadlength_7.BackColor = System.Drawing.Color.White
		Me._txtloadlength_7.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtloadlength_7.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtloadlength_7.Location = New System.Drawing.Point(600, 42)
		Me._txtloadlength_7.MaxLength = 0
		Me._txtloadlength_7.Multiline = True
		Me._txtloadlength_7.Name = "_txtloadlength_7"
		Me._txtloadlength_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtloadlength_7.Size = New System.Drawing.Size(57, 19)
		Me._txtloadlength_7.TabIndex = 62
		Me._txtloadlength_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me._txtloadlength_7, "The length of the load perpendicular to the span direction.")
		Me._txtloadlength_7.Visible = False
		Me._txtloadlength_8.AcceptsReturn = True
		Me._txtloadlength_8.BackColor = System.Drawing.Color.White
		Me._txtloadlength_8.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtloadlength_8.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtloadlength_8.Location = New System.Drawing.Point(656, 42)
		Me._txtloadlength_8.MaxLength = 0
		Me._txtloadlength_8.Multiline = True
		Me._txtloadlength_8.Name = "_txtloadlength_8"
		Me._txtloadlength_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtloadlength_8.Size = New System.Drawing.Size(57, 19)
		Me._txtloadlength_8.TabIndex = 63
		Me._txtloadlength_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me._txtloadlength_8, "The length of the load perpendicular to the span direction.")
		Me._txtloadlength_8.Visible = False
		Me._txtloadlength_9.AcceptsReturn = True
		Me._txtloadlength_9.BackColor = System.Drawing.Color.White
		Me._txtloadlength_9.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtloadlength_9.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtloadlength_9.Location = New System.Drawing.Point(712, 42)
		Me._txtloadlength_9.MaxLength = 0
		Me._txtloadlength_9.Multiline = True
		Me._txtloadlength_9.Name = "_txtloadlength_9"
		Me._txtloadlength_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtloadlength_9.Size = New System.Drawing.Size(57, 19)
		Me._txtloadlength_9.TabIndex = 64
		Me._txtloadlength_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me._txtloadlength_9, "The length of the load perpendicular to the span direction.")
		Me._txtloadlength_9.Visible = False
		Me.BackToComposite.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.BackToComposite.Location = New System.Drawing.Point(12, 661)
		Me.BackToComposite.Name = "BackToComposite"
		Me.BackToComposite.Size = New System.Drawing.Size(126, 22)
		Me.BackToComposite.TabIndex = 279
		Me.BackToComposite.Text = "<< Composite Input "
		Me.ToolTip1.SetToolTip(Me.BackToComposite, "Click to go back to the composite input screen")
		Me.BackToComposite.UseVisualStyleBackColor = False
		Me.DrawPointLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.DrawPointLine.Location = New System.Drawing.Point(331, 661)
		Me.DrawPointLine.Name = "DrawPointLine"
		Me.DrawPointLine.Size = New System.Drawing.Size(126, 22)
		Me.DrawPointLine.TabIndex = 280
		Me.DrawPointLine.Text = "Draw Point/Line Loads"
		Me.ToolTip1.SetToolTip(Me.DrawPointLine, "Click to get a picture of the point, line and moving loads on the slab")
		Me.DrawPointLine.UseVisualStyleBackColor = False
		Me.picDraw.BackColor = System.Drawing.SystemColors.Control
		Me.picDraw.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.picDraw.Cursor = System.Windows.Forms.Cursors.Default
		Me.picDraw.ForeColor = System.Drawing.SystemColors.ControlText
		Me.picDraw.Location = New System.Drawing.Point(290, 123)
		Me.picDraw.Name = "picDraw"
		Me.picDraw.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.picDraw.Size = New System.Drawing.Size(481, 89)
		Me.picDraw.TabIndex = 222
		Me.picDraw.TabStop = False
		Me.picDraw.Visible = False
		Me.PicLineWidth.BackColor = System.Drawing.SystemColors.Control
		Me.PicLineWidth.BackgroundImage = CType(resources.GetObject("PicLineWidth.BackgroundImage"), System.Drawing.Image)
		Me.PicLineWidth.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
		Me.PicLineWidth.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.PicLineWidth.Cursor = System.Windows.Forms.Cursors.Default
		Me.PicLineWidth.ForeColor = System.Drawing.SystemColors.ControlText
		Me.PicLineWidth.Location = New System.Drawing.Point(490, 123)
		Me.PicLineWidth.Name = "PicLineWidth"
		Me.PicLineWidth.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PicLineWidth.Size = New System.Drawing.Size(289, 89)
		Me.PicLineWidth.TabIndex = 216
		Me.PicLineWidth.TabStop = True
		Me.PicLineWidth.Tag = "NoScale"
		Me.PicLineWidth.Visible = False
		Me.PicStatic.BackColor = System.Drawing.SystemColors.Control
		Me.PicStatic.BackgroundImage = CType(resources.GetObject("PicStatic.BackgroundImage"), System.Drawing.Image)
		Me.PicStatic.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
		Me.PicStatic.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.PicStatic.Cursor = System.Windows.Forms.Cursors.Default
		Me.PicStatic.ForeColor = System.Drawing.SystemColors.ControlText
		Me.PicStatic.Location = New System.Drawing.Point(470, 124)
		Me.PicStatic.Name = "PicStatic"
		Me.PicStatic.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PicStatic.Size = New System.Drawing.Size(310, 88)
		Me.PicStatic.TabIndex = 209
		Me.PicStatic.TabStop = True
		Me.PicStatic.Tag = "NoScale"
		Me.PicStatic.Visible = False
		Me.PicLoadWidth.BackColor = System.Drawing.SystemColors.Control
		Me.PicLoadWidth.BackgroundImage = CType(resources.GetObject("PicLoadWidth.BackgroundImage"), System.Drawing.Image)
		Me.PicLoadWidth.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
		Me.PicLoadWidth.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.PicLoadWidth.Cursor = System.Windows.Forms.Cursors.Default
		Me.PicLoadWidth.ForeColor = System.Drawing.SystemColors.ControlText
		Me.PicLoadWidth.Location = New System.Drawing.Point(471, 124)
		Me.PicLoadWidth.Name = "PicLoadWidth"
		Me.PicLoadWidth.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PicLoadWidth.Size = New System.Drawing.Size(308, 88)
		Me.PicLoadWidth.TabIndex = 206
		Me.PicLoadWidth.TabStop = True
		Me.PicLoadWidth.Tag = "NoScale"
		Me.PicLoadWidth.Visible = False
		Me.PicLoadLength.BackColor = System.Drawing.SystemColors.Control
		Me.PicLoadLength.BackgroundImage = CType(resources.GetObject("PicLoadLength.BackgroundImage"), System.Drawing.Image)
		Me.PicLoadLength.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
		Me.PicLoadLength.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.PicLoadLength.Cursor = System.Windows.Forms.Cursors.Default
		Me.PicLoadLength.ForeColor = System.Drawing.SystemColors.ControlText
		Me.PicLoadLength.Location = New System.Drawing.Point(474, 124)
		Me.PicLoadLength.Name = "PicLoadLength"
		Me.PicLoadLength.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PicLoadLength.Size = New System.Drawing.Size(307, 88)
		Me.PicLoadLength.TabIndex = 203
		Me.PicLoadLength.TabStop = True
		Me.PicLoadLength.Tag = "NoScale"
		Me.PicLoadLength.Visible = False
		Me.PicWheel.BackColor = System.Drawing.SystemColors.Control
		Me.PicWheel.BackgroundImage = CType(resources.GetObject("PicWheel.BackgroundImage"), System.Drawing.Image)
		Me.PicWheel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
		Me.PicWheel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.PicWheel.Cursor = System.Windows.Forms.Cursors.Default
		Me.PicWheel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.PicWheel.Location = New System.Drawing.Point(290, 123)
		Me.PicWheel.Name = "PicWheel"
		Me.PicWheel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PicWheel.Size = New System.Drawing.Size(489, 90)
		Me.PicWheel.TabIndex = 202
		Me.PicWheel.TabStop = True
		Me.PicWheel.Tag = "NoScale"
		Me.PicWheel.Visible = False
		Me.PictLogo.BackColor = System.Drawing.Color.White
		Me.PictLogo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.PictLogo.Cursor = System.Windows.Forms.Cursors.Default
		Me.PictLogo.ForeColor = System.Drawing.SystemColors.ControlText
		Me.PictLogo.Image = CType(resources.GetObject("PictLogo.Image"), System.Drawing.Image)
		Me.PictLogo.Location = New System.Drawing.Point(675, 28)
		Me.PictLogo.Name = "PictLogo"
		Me.PictLogo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PictLogo.Size = New System.Drawing.Size(93, 33)
		Me.PictLogo.TabIndex = 107
		Me.PictLogo.TabStop = False
		Me.Picture1.BackColor = System.Drawing.SystemColors.Control
		Me.Picture1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.Picture1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Picture1.Location = New System.Drawing.Point(175, 144)
		Me.Picture1.Name = "Picture1"
		Me.Picture1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Picture1.Size = New System.Drawing.Size(62, 31)
		Me.Picture1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
		Me.Picture1.TabIndex = 106
		Me.Picture1.TabStop = False
		Me.Picture1.Visible = False
		Me.cmdCapture.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCapture.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCapture.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCapture.Location = New System.Drawing.Point(185, 179)
		Me.cmdCapture.Name = "cmdCapture"
		Me.cmdCapture.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCapture.Size = New System.Drawing.Size(52, 22)
		Me.cmdCapture.TabIndex = 105
		Me.cmdCapture.Text = "Capture"
		Me.cmdCapture.UseVisualStyleBackColor = False
		Me.cmdCapture.Visible = False
		Me.cmdPrintForm.BackColor = System.Drawing.SystemColors.Control
		Me.cmdPrintForm.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdPrintForm.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdPrintForm.Location = New System.Drawing.Point(108, 144)
		Me.cmdPrintForm.Name = "cmdPrintForm"
		Me.cmdPrintForm.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdPrintForm.Size = New System.Drawing.Size(61, 22)
		Me.cmdPrintForm.TabIndex = 104
		Me.cmdPrintForm.Text = "PrintForm"
		Me.cmdPrintForm.UseVisualStyleBackColor = False
		Me.cmdPrintForm.Visible = False
		Me.framovinglocation.BackColor = System.Drawing.Color.Transparent
		Me.framovinglocation.Controls.Add(Me._txtWheelLength_9)
		Me.framovinglocation.Controls.Add(Me._txtWheelLength_8)
		Me.framovinglocation.Controls.Add(Me._txtWheelLength_7)
		Me.framovinglocation.Controls.Add(Me._txtWheelLength_6)
		Me.framovinglocation.Controls.Add(Me._txtWheelLength_5)
		Me.framovinglocation.Controls.Add(Me._txtWheelLength_4)
		Me.framovinglocation.Controls.Add(Me._txtWheelLength_3)
		Me.framovinglocation.Controls.Add(Me._txtWheelLength_2)
		Me.framovinglocation.Controls.Add(Me._txtWheelLength_1)
		Me.framovinglocation.Controls.Add(Me._txtWheelWidth_9)
		Me.framovinglocation.Controls.Add(Me._txtWheelWidth_8)
		Me.framovinglocation.Controls.Add(Me._txtWheelWidth_7)
		Me.framovinglocation.Controls.Add(Me._txtWheelWidth_6)
		Me.framovinglocation.Controls.Add(Me._txtWheelWidth_5)
		Me.framovinglocation.Controls.Add(Me._txtWheelWidth_4)
		Me.framovinglocation.Controls.Add(Me._txtWheelWidth_3)
		Me.framovinglocation.Controls.Add(Me._txtWheelWidth_2)
		Me.framovinglocation.Controls.Add(Me._txtWheelWidth_1)
		Me.framovinglocation.Controls.Add(Me._txtWheelLength_0)
		Me.framovinglocation.Controls.Add(Me._txtWheelWidth_0)
		Me.framovinglocation.Controls.Add(Me._txtanalpos_9)
		Me.framovinglocation.Controls.Add(Me._txtanalpos_8)
		Me.framovinglocation.Controls.Add(Me._txtanalpos_7)
		Me.framovinglocation.Controls.Add(Me._txtanalpos_6)
		Me.framovinglocation.Controls.Add(Me._txtanalpos_5)
		Me.framovinglocation.Controls.Add(Me._txtanalpos_4)
		Me.framovinglocation.Controls.Add(Me._txtanalpos_3)
		Me.framovinglocation.Controls.Add(Me._txtanalpos_2)
		Me.framovinglocation.Controls.Add(Me._txtanalpos_1)
		Me.framovinglocation.Controls.Add(Me._txtanalpos_0)
		Me.framovinglocation.Controls.Add(Me._txtendpoint_9)
		Me.framovinglocation.Controls.Add(Me._txtendpoint_8)
		Me.framovinglocation.Controls.Add(Me._txtendpoint_7)
		Me.framovinglocation.Controls.Add(Me._txtendpoint_6)
		Me.framovinglocation.Controls.Add(Me._txtendpoint_5)
		Me.framovinglocation.Controls.Add(Me._txtendpoint_4)
		Me.framovinglocation.Controls.Add(Me._txtendpoint_3)
		Me.framovinglocation.Controls.Add(Me._txtendpoint_2)
		Me.framovinglocation.Controls.Add(Me._txtendpoint_1)
		Me.framovinglocation.Controls.Add(Me._txtstartpoint_9)
		Me.framovinglocation.Controls.Add(Me._txtstartpoint_8)
		Me.framovinglocation.Controls.Add(Me._txtstartpoint_7)
		Me.framovinglocation.Controls.Add(Me._txtstartpoint_6)
		Me.framovinglocation.Controls.Add(Me._txtstartpoint_5)
		Me.framovinglocation.Controls.Add(Me._txtstartpoint_4)
		Me.framovinglocation.Controls.Add(Me._txtstartpoint_3)
		Me.framovinglocation.Controls.Add(Me._txtstartpoint_2)
		Me.framovinglocation.Controls.Add(Me._txtstartpoint_1)
		Me.framovinglocation.Controls.Add(Me._txtendpoint_0)
		Me.framovinglocation.Controls.Add(Me._txtstartpoint_0)
		Me.framovinglocation.Controls.Add(Me.lblWheelLength)
		Me.framovinglocation.Controls.Add(Me.lblWheelWidth)
		Me.framovinglocation.Controls.Add(Me.ibiAnalPos)
		Me.framovinglocation.Controls.Add(Me.ibiendpoint)
		Me.framovinglocation.Controls.Add(Me.ibistart)
		Me.framovinglocation.ForeColor = System.Drawing.SystemColors.ControlText
		Me.framovinglocation.Location = New System.Drawing.Point(8, 453)
		Me.framovinglocation.Name = "framovinglocation"
		Me.framovinglocation.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.framovinglocation.Size = New System.Drawing.Size(777, 145)
		Me.framovinglocation.TabIndex = 59
		Me.framovinglocation.TabStop = False
		Me.framovinglocation.Text = "Moving Load Coordinates"
		Me.fralineload.BackColor = System.Drawing.Color.Transparent
		Me.fralineload.Controls.Add(Me._txtlineloadwidth_9)
		Me.fralineload.Controls.Add(Me._txtlineloadwidth_8)
		Me.fralineload.Controls.Add(Me._txtlineloadwidth_7)
		Me.fralineload.Controls.Add(Me._txtlineloadwidth_6)
		Me.fralineload.Controls.Add(Me._txtlineloadwidth_5)
		Me.fralineload.Controls.Add(Me._txtlineloadwidth_4)
		Me.fralineload.Controls.Add(Me._txtlineloadwidth_3)
		Me.fralineload.Controls.Add(Me._txtlineloadwidth_2)
		Me.fralineload.Controls.Add(Me._txtlineloadwidth_1)
		Me.fralineload.Controls.Add(Me._txtlineloadwidth_0)
		Me.fralineload.Controls.Add(Me.ibilineloadwidth)
		Me.fralineload.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fralineload.Location = New System.Drawing.Point(8, 609)
		Me.fralineload.Name = "fralineload"
		Me.fralineload.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fralineload.Size = New System.Drawing.Size(777, 46)
		Me.fralineload.TabIndex = 36
		Me.fralineload.TabStop = False
		Me.fralineload.Text = "Line Load Specifications"
		Me.lblLoadInfo.BackColor = System.Drawing.Color.Gainsboro
		Me.lblLoadInfo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblLoadInfo.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblLoadInfo.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblLoadInfo.ForeColor = System.Drawing.Color.Black
		Me.lblLoadInfo.Location = New System.Drawing.Point(11, 122)
		Me.lblLoadInfo.Name = "lblLoadInfo"
		Me.lblLoadInfo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblLoadInfo.Size = New System.Drawing.Size(241, 17)
		Me.lblLoadInfo.TabIndex = 143
		Me.lblLoadInfo.Text = "POINT AND LINE LOAD INFORMATION"
		Me._lblSpanLength_1.BackColor = System.Drawing.Color.Transparent
		Me._lblSpanLength_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblSpanLength_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblSpanLength_1.ForeColor = System.Drawing.Color.Black
		Me._lblSpanLength_1.Location = New System.Drawing.Point(219, 84)
		Me._lblSpanLength_1.Name = "_lblSpanLength_1"
		Me._lblSpanLength_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblSpanLength_1.Size = New System.Drawing.Size(57, 17)
		Me._lblSpanLength_1.TabIndex = 142
		Me._lblSpanLength_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me._lblSpanLength_0.BackColor = System.Drawing.Color.Transparent
		Me._lblSpanLength_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblSpanLength_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblSpanLength_0.ForeColor = System.Drawing.Color.Black
		Me._lblSpanLength_0.Location = New System.Drawing.Point(12, 84)
		Me._lblSpanLength_0.Name = "_lblSpanLength_0"
		Me._lblSpanLength_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblSpanLength_0.Size = New System.Drawing.Size(208, 17)
		Me._lblSpanLength_0.TabIndex = 141
		Me._lblSpanLength_0.Text = "Centre to centre span length (mm)"
		Me._lblSlabDepth_0.BackColor = System.Drawing.Color.Transparent
		Me._lblSlabDepth_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblSlabDepth_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblSlabDepth_0.ForeColor = System.Drawing.Color.Black
		Me._lblSlabDepth_0.Location = New System.Drawing.Point(12, 100)
		Me._lblSlabDepth_0.Name = "_lblSlabDepth_0"
		Me._lblSlabDepth_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblSlabDepth_0.Size = New System.Drawing.Size(208, 17)
		Me._lblSlabDepth_0.TabIndex = 140
		Me._lblSlabDepth_0.Text = "Slab depth (mm)"
		Me._lblSpanLength_2.BackColor = System.Drawing.Color.Transparent
		Me._lblSpanLength_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblSpanLength_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblSpanLength_2.ForeColor = System.Drawing.Color.Black
		Me._lblSpanLength_2.Location = New System.Drawing.Point(275, 84)
		Me._lblSpanLength_2.Name = "_lblSpanLength_2"
		Me._lblSpanLength_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblSpanLength_2.Size = New System.Drawing.Size(57, 17)
		Me._lblSpanLength_2.TabIndex = 139
		Me._lblSpanLength_2.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me._lblSpanLength_2.Visible = False
		Me._lblSpanLength_3.BackColor = System.Drawing.Color.Transparent
		Me._lblSpanLength_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblSpanLength_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblSpanLength_3.ForeColor = System.Drawing.Color.Black
		Me._lblSpanLength_3.Location = New System.Drawing.Point(332, 84)
		Me._lblSpanLength_3.Name = "_lblSpanLength_3"
		Me._lblSpanLength_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblSpanLength_3.Size = New System.Drawing.Size(57, 17)
		Me._lblSpanLength_3.TabIndex = 138
		Me._lblSpanLength_3.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me._lblSpanLength_3.Visible = False
		Me._lblSpanLength_4.BackColor = System.Drawing.Color.Transparent
		Me._lblSpanLength_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblSpanLength_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblSpanLength_4.ForeColor = System.Drawing.Color.Black
		Me._lblSpanLength_4.Location = New System.Drawing.Point(388, 84)
		Me._lblSpanLength_4.Name = "_lblSpanLength_4"
		Me._lblSpanLength_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblSpanLength_4.Size = New System.Drawing.Size(57, 17)
		Me._lblSpanLength_4.TabIndex = 137
		Me._lblSpanLength_4.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me._lblSpanLength_4.Visible = False
		Me._lblSpanLength_5.BackColor = System.Drawing.Color.Transparent
		Me._lblSpanLength_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblSpanLength_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblSpanLength_5.ForeColor = System.Drawing.Color.Black
		Me._lblSpanLength_5.Location = New System.Drawing.Point(444, 84)
		Me._lblSpanLength_5.Name = "_lblSpanLength_5"
		Me._lblSpanLength_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblSpanLength_5.Size = New System.Drawing.Size(57, 17)
		Me._lblSpanLength_5.TabIndex = 136
		Me._lblSpanLength_5.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me._lblSpanLength_5.Visible = False
		Me._lblSpanLength_6.BackColor = System.Drawing.Color.Transparent
		Me._lblSpanLength_6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblSpanLength_6.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblSpanLength_6.ForeColor = System.Drawing.Color.Black
		Me._lblSpanLength_6.Location = New System.Drawing.Point(500, 84)
		Me._lblSpanLength_6.Name = "_lblSpanLength_6"
		Me._lblSpanLength_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblSpanLength_6.Size = New System.Drawing.Size(57, 17)
		Me._lblSpanLength_6.TabIndex = 135
		Me._lblSpanLength_6.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me._lblSpanLength_6.Visible = False
		Me._lblSpanLength_7.BackColor = System.Drawing.Color.Transparent
		Me._lblSpanLength_7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblSpanLength_7.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblSpanLength_7.ForeColor = System.Drawing.Color.Black
		Me._lblSpanLength_7.Location = New System.Drawing.Point(556, 84)
		Me._lblSpanLength_7.Name = "_lblSpanLength_7"
		Me._lblSpanLength_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblSpanLength_7.Size = New System.Drawing.Size(57, 17)
		Me._lblSpanLength_7.TabIndex = 134
		Me._lblSpanLength_7.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me._lblSpanLength_7.Visible = False
		Me._lblSpanLength_8.BackColor = System.Drawing.Color.Transparent
		Me._lblSpanLength_8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblSpanLength_8.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblSpanLength_8.ForeColor = System.Drawing.Color.Black
		Me._lblSpanLength_8.Location = New System.Drawing.Point(612, 84)
		Me._lblSpanLength_8.Name = "_lblSpanLength_8"
		Me._lblSpanLength_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblSpanLength_8.Size = New System.Drawing.Size(57, 17)
		Me._lblSpanLength_8.TabIndex = 133
		Me._lblSpanLength_8.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me._lblSpanLength_8.Visible = False
		Me._lblSpanLength_9.BackColor = System.Drawing.Color.Transparent
		Me._lblSpanLength_9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblSpanLength_9.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblSpanLength_9.ForeColor = System.Drawing.Color.Black
		Me._lblSpanLength_9.Location = New System.Drawing.Point(668, 84)
		Me._lblSpanLength_9.Name = "_lblSpanLength_9"
		Me._lblSpanLength_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblSpanLength_9.Size = New System.Drawing.Size(57, 17)
		Me._lblSpanLength_9.TabIndex = 132
		Me._lblSpanLength_9.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me._lblSpanLength_9.Visible = False
		Me._lblSpanLength_10.BackColor = System.Drawing.Color.Transparent
		Me._lblSpanLength_10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblSpanLength_10.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblSpanLength_10.ForeColor = System.Drawing.Color.Black
		Me._lblSpanLength_10.Location = New System.Drawing.Point(724, 84)
		Me._lblSpanLength_10.Name = "_lblSpanLength_10"
		Me._lblSpanLength_10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblSpanLength_10.Size = New System.Drawing.Size(57, 17)
		Me._lblSpanLength_10.TabIndex = 131
		Me._lblSpanLength_10.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me._lblSpanLength_10.Visible = False
		Me._lblSlabDepth_1.BackColor = System.Drawing.Color.Transparent
		Me._lblSlabDepth_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblSlabDepth_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblSlabDepth_1.ForeColor = System.Drawing.Color.Black
		Me._lblSlabDepth_1.Location = New System.Drawing.Point(219, 100)
		Me._lblSlabDepth_1.Name = "_lblSlabDepth_1"
		Me._lblSlabDepth_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblSlabDepth_1.Size = New System.Drawing.Size(57, 17)
		Me._lblSlabDepth_1.TabIndex = 130
		Me._lblSlabDepth_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me._lblSlabDepth_2.BackColor = System.Drawing.Color.Transparent
		Me._lblSlabDepth_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblSlabDepth_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblSlabDepth_2.ForeColor = System.Drawing.Color.Black
		Me._lblSlabDepth_2.Location = New System.Drawing.Point(275, 100)
		Me._lblSlabDepth_2.Name = "_lblSlabDepth_2"
		Me._lblSlabDepth_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblSlabDepth_2.Size = New System.Drawing.Size(57, 17)
		Me._lblSlabDepth_2.TabIndex = 129
		Me._lblSlabDepth_2.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me._lblSlabDepth_2.Visible = False
		Me._lblSlabDepth_3.BackColor = System.Drawing.Color.Transparent
		Me._lblSlabDepth_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblSlabDepth_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblSlabDepth_3.ForeColor = System.Drawing.Color.Black
		Me._lblSlabDepth_3.Location = New System.Drawing.Point(332, 100)
		Me._lblSlabDepth_3.Name = "_lblSlabDepth_3"
		Me._lblSlabDepth_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblSlabDepth_3.Size = New System.Drawing.Size(57, 17)
		Me._lblSlabDepth_3.TabIndex = 128
		Me._lblSlabDepth_3.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me._lblSlabDepth_3.Visible = False
		Me._lblSlabDepth_4.BackColor = System.Drawing.Color.Transparent
		Me._lblSlabDepth_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblSlabDepth_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblSlabDepth_4.ForeColor = System.Drawing.Color.Black
		Me._lblSlabDepth_4.Location = New System.Drawing.Point(388, 100)
		Me._lblSlabDepth_4.Name = "_lblSlabDepth_4"
		Me._lblSlabDepth_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblSlabDepth_4.Size = New System.Drawing.Size(57, 17)
		Me._lblSlabDepth_4.TabIndex = 127
		Me._lblSlabDepth_4.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me._lblSlabDepth_4.Visible = False
		Me._lblSlabDepth_5.BackColor = System.Drawing.Color.Transparent
		Me._lblSlabDepth_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblSlabDepth_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblSlabDepth_5.ForeColor = System.Drawing.Color.Black
		Me._lblSlabDepth_5.Location = New System.Drawing.Point(444, 100)
		Me._lblSlabDepth_5.Name = "_lblSlabDepth_5"
		Me._lblSlabDepth_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblSlabDepth_5.Size = New System.Drawing.Size(57, 17)
		Me._lblSlabDepth_5.TabIndex = 126
		Me._lblSlabDepth_5.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me._lblSlabDepth_5.Visible = False
		Me._lblSlabDepth_6.BackColor = System.Drawing.Color.Transparent
		Me._lblSlabDepth_6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblSlabDepth_6.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblSlabDepth_6.ForeColor = System.Drawing.Color.Black
		Me._lblSlabDepth_6.Location = New System.Drawing.Point(500, 100)
		Me._lblSlabDepth_6.Name = "_lblSlabDepth_6"
		Me._lblSlabDepth_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblSlabDepth_6.Size = New System.Drawing.Size(57, 17)
		Me._lblSlabDepth_6.TabIndex = 125
		Me._lblSlabDepth_6.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me._lblSlabDepth_6.Visible = False
		Me._lblSlabDepth_7.BackColor = System.Drawing.Color.Transparent
		Me._lblSlabDepth_7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblSlabDepth_7.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblSlabDepth_7.ForeColor = System.Drawing.Color.Black
		Me._lblSlabDepth_7.Location = New System.Drawing.Point(556, 100)
		Me._lblSlabDepth_7.Name = "_lblSlabDepth_7"
		Me._lblSlabDepth_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblSlabDepth_7.Size = New System.Drawing.Size(57, 17)
		Me._lblSlabDepth_7.TabIndex = 124
		Me._lblSlabDepth_7.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me._lblSlabDepth_7.Visible = False
		Me._lblSlabDepth_8.BackColor = System.Drawing.Color.Transparent
		Me._lblSlabDepth_8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblSlabDepth_8.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblSlabDepth_8.ForeColor = System.Drawing.Color.Black
		Me._lblSlabDepth_8.Location = New System.Drawing.Point(612, 100)
		Me._lblSlabDepth_8.Name = "_lblSlabDepth_8"
		Me._lblSlabDepth_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblSlabDepth_8.Size = New System.Drawing.Size(57, 17)
		Me._lblSlabDepth_8.TabIndex = 123
		Me._lblSlabDepth_8.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me._lblSlabDepth_8.Visible = False
		Me._lblSlabDepth_9.BackColor = System.Drawing.Color.Transparent
		Me._lblSlabDepth_9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblSlabDepth_9.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblSlabDepth_9.ForeColor = System.Drawing.Color.Black
		Me._lblSlabDepth_9.Location = New System.Drawing.Point(668, 100)
		Me._lblSlabDepth_9.Name = "_lblSlabDepth_9"
		Me._lblSlabDepth_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblSlabDepth_9.Size = New System.Drawing.Size(57, 17)
		Me._lblSlabDepth_9.TabIndex = 122
		Me._lblSlabDepth_9.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me._lblSlabDepth_9.Visible = False
		Me._lblSlabDepth_10.BackColor = System.Drawing.Color.Transparent
		Me._lblSlabDepth_10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblSlabDepth_10.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblSlabDepth_10.ForeColor = System.Drawing.Color.Black
		Me._lblSlabDepth_10.Location = New System.Drawing.Point(724, 100)
		Me._lblSlabDepth_10.Name = "_lblSlabDepth_10"
		Me._lblSlabDepth_10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblSlabDepth_10.Size = New System.Drawing.Size(57, 17)
		Me._lblSlabDepth_10.TabIndex = 121
		Me._lblSlabDepth_10.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me._lblSlabDepth_10.Visible = False
		Me.lblProject.BackColor = System.Drawing.Color.Gainsboro
		Me.lblProject.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblProject.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblProject.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblProject.ForeColor = System.Drawing.Color.Black
		Me.lblProject.Location = New System.Drawing.Point(11, 37)
		Me.lblProject.Name = "lblProject"
		Me.lblProject.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblProject.Size = New System.Drawing.Size(89, 17)
		Me.lblProject.TabIndex = 120
		Me.lblProject.Text = "Project Name"
		Me.lblProject.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.lblProjectName.BackColor = System.Drawing.Color.Gainsboro
		Me.lblProjectName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblProjectName.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblProjectName.ForeColor = System.Drawing.Color.Black
		Me.lblProjectName.Location = New System.Drawing.Point(108, 37)
		Me.lblProjectName.Name = "lblProjectName"
		Me.lblProjectName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblProjectName.Size = New System.Drawing.Size(225, 17)
		Me.lblProjectName.TabIndex = 119
		Me.lblProjectName.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me._lblSpanNo_1.BackColor = System.Drawing.Color.Gainsboro
		Me._lblSpanNo_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblSpanNo_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblSpanNo_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblSpanNo_1.ForeColor = System.Drawing.Color.Black
		Me._lblSpanNo_1.Location = New System.Drawing.Point(219, 64)
		Me._lblSpanNo_1.Name = "_lblSpanNo_1"
		Me._lblSpanNo_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblSpanNo_1.Size = New System.Drawing.Size(57, 17)
		Me._lblSpanNo_1.TabIndex = 118
		Me._lblSpanNo_1.Text = "1"
		Me._lblSpanNo_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me._lblSpanNo_2.BackColor = System.Drawing.Color.Gainsboro
		Me._lblSpanNo_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblSpanNo_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblSpanNo_2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblSpanNo_2.ForeColor = System.Drawing.Color.Black
		Me._lblSpanNo_2.Location = New System.Drawing.Point(276, 64)
		Me._lblSpanNo_2.Name = "_lblSpanNo_2"
		Me._lblSpanNo_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblSpanNo_2.Size = New System.Drawing.Size(57, 17)
		Me._lblSpanNo_2.TabIndex = 117
		Me._lblSpanNo_2.Text = "2"
		Me._lblSpanNo_2.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me._lblSpanNo_2.Visible = False
		Me._lblSpanNo_3.BackColor = System.Drawing.Color.Gainsboro
		Me._lblSpanNo_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblSpanNo_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblSpanNo_3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblSpanNo_3.ForeColor = System.Drawing.Color.Black
		Me._lblSpanNo_3.Location = New System.Drawing.Point(332, 64)
		Me._lblSpanNo_3.Name = "_lblSpanNo_3"
		Me._lblSpanNo_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblSpanNo_3.Size = New System.Drawing.Size(57, 17)
		Me._lblSpanNo_3.TabIndex = 116
		Me._lblSpanNo_3.Text = "3"
		Me._lblSpanNo_3.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me._lblSpanNo_3.Visible = False
		Me._lblSpanNo_4.BackColor = System.Drawing.Color.Gainsboro
		Me._lblSpanNo_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblSpanNo_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblSpanNo_4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblSpanNo_4.ForeColor = System.Drawing.Color.Black
		Me._lblSpanNo_4.Location = New System.Drawing.Point(388, 64)
		Me._lblSpanNo_4.Name = "_lblSpanNo_4"
		Me._lblSpanNo_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblSpanNo_4.Size = New System.Drawing.Size(57, 17)
		Me._lblSpanNo_4.TabIndex = 115
		Me._lblSpanNo_4.Text = "4"
		Me._lblSpanNo_4.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me._lblSpanNo_4.Visible = False
		Me._lblSpanNo_5.BackColor = System.Drawing.Color.Gainsboro
		Me._lblSpanNo_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblSpanNo_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblSpanNo_5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblSpanNo_5.ForeColor = System.Drawing.Color.Black
		Me._lblSpanNo_5.Location = New System.Drawing.Point(444, 64)
		Me._lblSpanNo_5.Name = "_lblSpanNo_5"
		Me._lblSpanNo_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblSpanNo_5.Size = New System.Drawing.Size(57, 17)
		Me._lblSpanNo_5.TabIndex = 114
		Me._lblSpanNo_5.Text = "5"
		Me._lblSpanNo_5.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me._lblSpanNo_5.Visible = False
		Me._lblSpanNo_6.BackColor = System.Drawing.Color.Gainsboro
		Me._lblSpanNo_6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblSpanNo_6.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblSpanNo_6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblSpanNo_6.ForeColor = System.Drawing.Color.Black
		Me._lblSpanNo_6.Location = New System.Drawing.Point(500, 64)
		Me._lblSpanNo_6.Name = "_lblSpanNo_6"
		Me._lblSpanNo_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblSpanNo_6.Size = New System.Drawing.Size(57, 17)
		Me._lblSpanNo_6.TabIndex = 113
		Me._lblSpanNo_6.Text = "6"
		Me._lblSpanNo_6.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me._lblSpanNo_6.Visible = False
		Me._lblSpanNo_7.BackColor = System.Drawing.Color.Gainsboro
		Me._lblSpanNo_7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblSpanNo_7.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblSpanNo_7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblSpanNo_7.ForeColor = System.Drawing.Color.Black
		Me._lblSpanNo_7.Location = New System.Drawing.Point(556, 64)
		Me._lblSpanNo_7.Name = "_lblSpanNo_7"
		Me._lblSpanNo_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblSpanNo_7.Size = New System.Drawing.Size(57, 17)
		Me._lblSpanNo_7.TabIndex = 112
		Me._lblSpanNo_7.Text = "7"
		Me._lblSpanNo_7.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me._lblSpanNo_7.Visible = False
		Me._lblSpanNo_8.BackColor = System.Drawing.Color.Gainsboro
		Me._lblSpanNo_8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblSpanNo_8.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblSpanNo_8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblSpanNo_8.ForeColor = System.Drawing.Color.Black
		Me._lblSpanNo_8.Location = New System.Drawing.Point(612, 64)
		Me._lblSpanNo_8.Name = "_lblSpanNo_8"
		Me._lblSpanNo_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblSpanNo_8.Size = New System.Drawing.Size(57, 17)
		Me._lblSpanNo_8.TabIndex = 111
		Me._lblSpanNo_8.Text = "8"
		Me._lblSpanNo_8.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me._lblSpanNo_8.Visible = False
		Me._lblSpanNo_9.BackColor = System.Drawing.Color.Gainsboro
		Me._lblSpanNo_9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblSpanNo_9.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblSpanNo_9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblSpanNo_9.ForeColor = System.Drawing.Color.Black
		Me._lblSpanNo_9.Location = New System.Drawing.Point(668, 64)
		Me._lblSpanNo_9.Name = "_lblSpanNo_9"
		Me._lblSpanNo_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblSpanNo_9.Size = New System.Drawing.Size(57, 17)
		Me._lblSpanNo_9.TabIndex = 110
		Me._lblSpanNo_9.Text = "9"
		Me._lblSpanNo_9.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me._lblSpanNo_9.Visible = False
		Me._lblSpanNo_10.BackColor = System.Drawing.Color.Gainsboro
		Me._lblSpanNo_10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblSpanNo_10.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblSpanNo_10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblSpanNo_10.ForeColor = System.Drawing.Color.Black
		Me._lblSpanNo_10.Location = New System.Drawing.Point(724, 64)
		Me._lblSpanNo_10.Name = "_lblSpanNo_10"
		Me._lblSpanNo_10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblSpanNo_10.Size = New System.Drawing.Size(57, 17)
		Me._lblSpanNo_10.TabIndex = 109
		Me._lblSpanNo_10.Text = "10"
		Me._lblSpanNo_10.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me._lblSpanNo_10.Visible = False
		Me._lblSpanNo_0.BackColor = System.Drawing.Color.Gainsboro
		Me._lblSpanNo_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblSpanNo_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblSpanNo_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblSpanNo_0.ForeColor = System.Drawing.Color.Black
		Me._lblSpanNo_0.Location = New System.Drawing.Point(11, 64)
		Me._lblSpanNo_0.Name = "_lblSpanNo_0"
		Me._lblSpanNo_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblSpanNo_0.Size = New System.Drawing.Size(209, 17)
		Me._lblSpanNo_0.TabIndex = 108
		Me._lblSpanNo_0.Text = "Span number"
		Me._ibiload_9.BackColor = System.Drawing.Color.Gainsboro
		Me._ibiload_9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._ibiload_9.Cursor = System.Windows.Forms.Cursors.Default
		Me._ibiload_9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._ibiload_9.ForeColor = System.Drawing.SystemColors.ControlText
		Me._ibiload_9.Location = New System.Drawing.Point(724, 224)
		Me._ibiload_9.Name = "_ibiload_9"
		Me._ibiload_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._ibiload_9.Size = New System.Drawing.Size(57, 17)
		Me._ibiload_9.TabIndex = 23
		Me._ibiload_9.Text = "10"
		Me._ibiload_9.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me._ibiload_9.Visible = False
		Me._ibiload_0.BackColor = System.Drawing.Color.Gainsboro
		Me._ibiload_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._ibiload_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._ibiload_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._ibiload_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._ibiload_0.Location = New System.Drawing.Point(220, 224)
		Me._ibiload_0.Name = "_ibiload_0"
		Me._ibiload_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._ibiload_0.Size = New System.Drawing.Size(57, 17)
		Me._ibiload_0.TabIndex = 11
		Me._ibiload_0.Text = "1"
		Me._ibiload_0.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me._ibiload_0.Visible = False
		Me._ibiload_1.BackColor = System.Drawing.Color.Gainsboro
		Me._ibiload_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._ibiload_1.Cursor = System.Windows.Forms.Cursors.Default
	End Sub
#End Region 
End Class
