Partial Class CompDesign
	Inherits System.Windows.Forms.Form

	<System.Diagnostics.DebuggerStepThrough()>
	Private Sub InitializeComponentPart2()
		Me._txtNegReo_7.Name = "_txtNegReo_7"
		Me._txtNegReo_7.Size = New System.Drawing.Size(59, 16)
		Me._txtNegReo_7.TabIndex = 550
		Me._txtNegReo_7.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ToolTip1.SetToolTip(Me._txtNegReo_7, "Area of negative reinforcement at supports")
		Me._txtNegReo_7.Visible = False
		Me._txtNegReo_8.BackColor = System.Drawing.Color.White
		Me._txtNegReo_8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._txtNegReo_8.Font = New System.Drawing.Font("Arial Narrow", 6!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtNegReo_8.Location = New System.Drawing.Point(581, 238)
		Me._txtNegReo_8.Name = "_txtNegReo_8"
		Me._txtNegReo_8.Size = New System.Drawing.Size(59, 16)
		Me._txtNegReo_8.TabIndex = 551
		Me._txtNegReo_8.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ToolTip1.SetToolTip(Me._txtNegReo_8, "Area of negative reinforcement at supports")
		Me._txtNegReo_8.Visible = False
		Me._txtNegReo_9.BackColor = System.Drawing.Color.White
		Me._txtNegReo_9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._txtNegReo_9.Font = New System.Drawing.Font("Arial Narrow", 6!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtNegReo_9.Location = New System.Drawing.Point(640, 238)
		Me._txtNegReo_9.Name = "_txtNegReo_9"
		Me._txtNegReo_9.Size = New System.Drawing.Size(59, 16)
		Me._txtNegReo_9.TabIndex = 552
		Me._txtNegReo_9.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ToolTip1.SetToolTip(Me._txtNegReo_9, "Area of negative reinforcement at supports")
		Me._txtNegReo_9.Visible = False
		Me._txtNegReo_10.BackColor = System.Drawing.Color.White
		Me._txtNegReo_10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._txtNegReo_10.Font = New System.Drawing.Font("Arial Narrow", 6!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtNegReo_10.Location = New System.Drawing.Point(699, 238)
		Me._txtNegReo_10.Name = "_txtNegReo_10"
		Me._txtNegReo_10.Size = New System.Drawing.Size(59, 16)
		Me._txtNegReo_10.TabIndex = 553
		Me._txtNegReo_10.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ToolTip1.SetToolTip(Me._txtNegReo_10, "Area of negative reinforcement at supports")
		Me._txtNegReo_10.Visible = False
		Me._txtNegReo_11.BackColor = System.Drawing.Color.White
		Me._txtNegReo_11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._txtNegReo_11.Font = New System.Drawing.Font("Arial Narrow", 6!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtNegReo_11.Location = New System.Drawing.Point(758, 238)
		Me._txtNegReo_11.Name = "_txtNegReo_11"
		Me._txtNegReo_11.Size = New System.Drawing.Size(59, 16)
		Me._txtNegReo_11.TabIndex = 554
		Me._txtNegReo_11.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ToolTip1.SetToolTip(Me._txtNegReo_11, "Area of negative reinforcement at supports")
		Me._txtNegReo_11.Visible = False
		Me._lblSlabDepth_10.BackColor = System.Drawing.Color.Transparent
		Me._lblSlabDepth_10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblSlabDepth_10.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblSlabDepth_10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblSlabDepth_10.ForeColor = System.Drawing.Color.Black
		Me._lblSlabDepth_10.Location = New System.Drawing.Point(732, 85)
		Me._lblSlabDepth_10.Name = "_lblSlabDepth_10"
		Me._lblSlabDepth_10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblSlabDepth_10.Size = New System.Drawing.Size(59, 17)
		Me._lblSlabDepth_10.TabIndex = 328
		Me._lblSlabDepth_10.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ToolTip1.SetToolTip(Me._lblSlabDepth_10, "The slab depth is given here")
		Me._lblSlabDepth_10.Visible = False
		Me._lblSlabDepth_9.BackColor = System.Drawing.Color.Transparent
		Me._lblSlabDepth_9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblSlabDepth_9.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblSlabDepth_9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblSlabDepth_9.ForeColor = System.Drawing.Color.Black
		Me._lblSlabDepth_9.Location = New System.Drawing.Point(673, 85)
		Me._lblSlabDepth_9.Name = "_lblSlabDepth_9"
		Me._lblSlabDepth_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblSlabDepth_9.Size = New System.Drawing.Size(59, 17)
		Me._lblSlabDepth_9.TabIndex = 327
		Me._lblSlabDepth_9.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ToolTip1.SetToolTip(Me._lblSlabDepth_9, "The slab depth is given here")
		Me._lblSlabDepth_9.Visible = False
		Me._lblSlabDepth_8.BackColor = System.Drawing.Color.Transparent
		Me._lblSlabDepth_8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblSlabDepth_8.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblSlabDepth_8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblSlabDepth_8.ForeColor = System.Drawing.Color.Black
		Me._lblSlabDepth_8.Location = New System.Drawing.Point(614, 85)
		Me._lblSlabDepth_8.Name = "_lblSlabDepth_8"
		Me._lblSlabDepth_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblSlabDepth_8.Size = New System.Drawing.Size(59, 17)
		Me._lblSlabDepth_8.TabIndex = 326
		Me._lblSlabDepth_8.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ToolTip1.SetToolTip(Me._lblSlabDepth_8, "The slab depth is given here")
		Me._lblSlabDepth_8.Visible = False
		Me._lblSlabDepth_7.BackColor = System.Drawing.Color.Transparent
		Me._lblSlabDepth_7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblSlabDepth_7.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblSlabDepth_7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblSlabDepth_7.ForeColor = System.Drawing.Color.Black
		Me._lblSlabDepth_7.Location = New System.Drawing.Point(555, 85)
		Me._lblSlabDepth_7.Name = "_lblSlabDepth_7"
		Me._lblSlabDepth_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblSlabDepth_7.Size = New System.Drawing.Size(59, 17)
		Me._lblSlabDepth_7.TabIndex = 325
		Me._lblSlabDepth_7.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ToolTip1.SetToolTip(Me._lblSlabDepth_7, "The slab depth is given here")
		Me._lblSlabDepth_7.Visible = False
		Me._lblSlabDepth_6.BackColor = System.Drawing.Color.Transparent
		Me._lblSlabDepth_6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblSlabDepth_6.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblSlabDepth_6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblSlabDepth_6.ForeColor = System.Drawing.Color.Black
		Me._lblSlabDepth_6.Location = New System.Drawing.Point(496, 85)
		Me._lblSlabDepth_6.Name = "_lblSlabDepth_6"
		Me._lblSlabDepth_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblSlabDepth_6.Size = New System.Drawing.Size(59, 17)
		Me._lblSlabDepth_6.TabIndex = 324
		Me._lblSlabDepth_6.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ToolTip1.SetToolTip(Me._lblSlabDepth_6, "The slab depth is given here")
		Me._lblSlabDepth_6.Visible = False
		Me._lblSlabDepth_5.BackColor = System.Drawing.Color.Transparent
		Me._lblSlabDepth_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblSlabDepth_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblSlabDepth_5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblSlabDepth_5.ForeColor = System.Drawing.Color.Black
		Me._lblSlabDepth_5.Location = New System.Drawing.Point(437, 85)
		Me._lblSlabDepth_5.Name = "_lblSlabDepth_5"
		Me._lblSlabDepth_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblSlabDepth_5.Size = New System.Drawing.Size(59, 17)
		Me._lblSlabDepth_5.TabIndex = 323
		Me._lblSlabDepth_5.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ToolTip1.SetToolTip(Me._lblSlabDepth_5, "The slab depth is given here")
		Me._lblSlabDepth_5.Visible = False
		Me._lblSlabDepth_4.BackColor = System.Drawing.Color.Transparent
		Me._lblSlabDepth_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblSlabDepth_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblSlabDepth_4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblSlabDepth_4.ForeColor = System.Drawing.Color.Black
		Me._lblSlabDepth_4.Location = New System.Drawing.Point(378, 85)
		Me._lblSlabDepth_4.Name = "_lblSlabDepth_4"
		Me._lblSlabDepth_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblSlabDepth_4.Size = New System.Drawing.Size(59, 17)
		Me._lblSlabDepth_4.TabIndex = 322
		Me._lblSlabDepth_4.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ToolTip1.SetToolTip(Me._lblSlabDepth_4, "The slab depth is given here")
		Me._lblSlabDepth_4.Visible = False
		Me._lblSlabDepth_3.BackColor = System.Drawing.Color.Transparent
		Me._lblSlabDepth_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblSlabDepth_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblSlabDepth_3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblSlabDepth_3.ForeColor = System.Drawing.Color.Black
		Me._lblSlabDepth_3.Location = New System.Drawing.Point(319, 85)
		Me._lblSlabDepth_3.Name = "_lblSlabDepth_3"
		Me._lblSlabDepth_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblSlabDepth_3.Size = New System.Drawing.Size(59, 17)
		Me._lblSlabDepth_3.TabIndex = 321
		Me._lblSlabDepth_3.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ToolTip1.SetToolTip(Me._lblSlabDepth_3, "The slab depth is given here")
		Me._lblSlabDepth_3.Visible = False
		Me._lblSlabDepth_2.BackColor = System.Drawing.Color.Transparent
		Me._lblSlabDepth_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblSlabDepth_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblSlabDepth_2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblSlabDepth_2.ForeColor = System.Drawing.Color.Black
		Me._lblSlabDepth_2.Location = New System.Drawing.Point(260, 85)
		Me._lblSlabDepth_2.Name = "_lblSlabDepth_2"
		Me._lblSlabDepth_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblSlabDepth_2.Size = New System.Drawing.Size(59, 17)
		Me._lblSlabDepth_2.TabIndex = 320
		Me._lblSlabDepth_2.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ToolTip1.SetToolTip(Me._lblSlabDepth_2, "The slab depth is given here")
		Me._lblSlabDepth_2.Visible = False
		Me._lblSlabDepth_1.BackColor = System.Drawing.Color.Transparent
		Me._lblSlabDepth_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblSlabDepth_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblSlabDepth_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblSlabDepth_1.ForeColor = System.Drawing.Color.Black
		Me._lblSlabDepth_1.Location = New System.Drawing.Point(201, 85)
		Me._lblSlabDepth_1.Name = "_lblSlabDepth_1"
		Me._lblSlabDepth_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblSlabDepth_1.Size = New System.Drawing.Size(59, 17)
		Me._lblSlabDepth_1.TabIndex = 319
		Me._lblSlabDepth_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ToolTip1.SetToolTip(Me._lblSlabDepth_1, "The slab depth is given here")
		Me._lblSpan_10.BackColor = System.Drawing.Color.Transparent
		Me._lblSpan_10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblSpan_10.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblSpan_10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblSpan_10.ForeColor = System.Drawing.Color.Black
		Me._lblSpan_10.Location = New System.Drawing.Point(732, 69)
		Me._lblSpan_10.Name = "_lblSpan_10"
		Me._lblSpan_10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblSpan_10.Size = New System.Drawing.Size(59, 17)
		Me._lblSpan_10.TabIndex = 289
		Me._lblSpan_10.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ToolTip1.SetToolTip(Me._lblSpan_10, "The centre to centre span of the slab is given here")
		Me._lblSpan_10.Visible = False
		Me._lblSpan_9.BackColor = System.Drawing.Color.Transparent
		Me._lblSpan_9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblSpan_9.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblSpan_9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblSpan_9.ForeColor = System.Drawing.Color.Black
		Me._lblSpan_9.Location = New System.Drawing.Point(673, 69)
		Me._lblSpan_9.Name = "_lblSpan_9"
		Me._lblSpan_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblSpan_9.Size = New System.Drawing.Size(59, 17)
		Me._lblSpan_9.TabIndex = 288
		Me._lblSpan_9.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ToolTip1.SetToolTip(Me._lblSpan_9, "The centre to centre span of the slab is given here")
		Me._lblSpan_9.Visible = False
		Me._lblSpan_8.BackColor = System.Drawing.Color.Transparent
		Me._lblSpan_8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblSpan_8.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblSpan_8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblSpan_8.ForeColor = System.Drawing.Color.Black
		Me._lblSpan_8.Location = New System.Drawing.Point(614, 69)
		Me._lblSpan_8.Name = "_lblSpan_8"
		Me._lblSpan_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblSpan_8.Size = New System.Drawing.Size(59, 17)
		Me._lblSpan_8.TabIndex = 287
		Me._lblSpan_8.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ToolTip1.SetToolTip(Me._lblSpan_8, "The centre to centre span of the slab is given here")
		Me._lblSpan_8.Visible = False
		Me._lblSpan_7.BackColor = System.Drawing.Color.Transparent
		Me._lblSpan_7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblSpan_7.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblSpan_7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblSpan_7.ForeColor = System.Drawing.Color.Black
		Me._lblSpan_7.Location = New System.Drawing.Point(555, 69)
		Me._lblSpan_7.Name = "_lblSpan_7"
		Me._lblSpan_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblSpan_7.Size = New System.Drawing.Size(59, 17)
		Me._lblSpan_7.TabIndex = 286
		Me._lblSpan_7.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ToolTip1.SetToolTip(Me._lblSpan_7, "The centre to centre span of the slab is given here")
		Me._lblSpan_7.Visible = False
		Me._lblSpan_6.BackColor = System.Drawing.Color.Transparent
		Me._lblSpan_6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblSpan_6.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblSpan_6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblSpan_6.ForeColor = System.Drawing.Color.Black
		Me._lblSpan_6.Location = New System.Drawing.Point(496, 69)
		Me._lblSpan_6.Name = "_lblSpan_6"
		Me._lblSpan_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblSpan_6.Size = New System.Drawing.Size(59, 17)
		Me._lblSpan_6.TabIndex = 285
		Me._lblSpan_6.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ToolTip1.SetToolTip(Me._lblSpan_6, "The centre to centre span of the slab is given here")
		Me._lblSpan_6.Visible = False
		Me._lblSpan_5.BackColor = System.Drawing.Color.Transparent
		Me._lblSpan_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblSpan_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblSpan_5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblSpan_5.ForeColor = System.Drawing.Color.Black
		Me._lblSpan_5.Location = New System.Drawing.Point(437, 69)
		Me._lblSpan_5.Name = "_lblSpan_5"
		Me._lblSpan_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblSpan_5.Size = New System.Drawing.Size(59, 17)
		Me._lblSpan_5.TabIndex = 284
		Me._lblSpan_5.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ToolTip1.SetToolTip(Me._lblSpan_5, "The centre to centre span of the slab is given here")
		Me._lblSpan_5.Visible = False
		Me._lblSpan_4.BackColor = System.Drawing.Color.Transparent
		Me._lblSpan_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblSpan_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblSpan_4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblSpan_4.ForeColor = System.Drawing.Color.Black
		Me._lblSpan_4.Location = New System.Drawing.Point(378, 69)
		Me._lblSpan_4.Name = "_lblSpan_4"
		Me._lblSpan_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblSpan_4.Size = New System.Drawing.Size(59, 17)
		Me._lblSpan_4.TabIndex = 283
		Me._lblSpan_4.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ToolTip1.SetToolTip(Me._lblSpan_4, "The centre to centre span of the slab is given here")
		Me._lblSpan_4.Visible = False
		Me._lblSpan_3.BackColor = System.Drawing.Color.Transparent
		Me._lblSpan_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblSpan_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblSpan_3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblSpan_3.ForeColor = System.Drawing.Color.Black
		Me._lblSpan_3.Location = New System.Drawing.Point(319, 69)
		Me._lblSpan_3.Name = "_lblSpan_3"
		Me._lblSpan_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblSpan_3.Size = New System.Drawing.Size(59, 17)
		Me._lblSpan_3.TabIndex = 282
		Me._lblSpan_3.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ToolTip1.SetToolTip(Me._lblSpan_3, "The centre to centre span of the slab is given here")
		Me._lblSpan_3.Visible = False
		Me._lblSpan_2.BackColor = System.Drawing.Color.Transparent
		Me._lblSpan_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblSpan_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblSpan_2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblSpan_2.ForeColor = System.Drawing.Color.Black
		Me._lblSpan_2.Location = New System.Drawing.Point(260, 69)
		Me._lblSpan_2.Name = "_lblSpan_2"
		Me._lblSpan_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblSpan_2.Size = New System.Drawing.Size(59, 17)
		Me._lblSpan_2.TabIndex = 281
		Me._lblSpan_2.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ToolTip1.SetToolTip(Me._lblSpan_2, "The centre to centre span of the slab is given here")
		Me._lblSpan_2.Visible = False
		Me._lblSpan_1.BackColor = System.Drawing.Color.Transparent
		Me._lblSpan_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblSpan_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblSpan_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblSpan_1.ForeColor = System.Drawing.Color.Black
		Me._lblSpan_1.Location = New System.Drawing.Point(201, 69)
		Me._lblSpan_1.Name = "_lblSpan_1"
		Me._lblSpan_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblSpan_1.Size = New System.Drawing.Size(59, 17)
		Me._lblSpan_1.TabIndex = 280
		Me._lblSpan_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ToolTip1.SetToolTip(Me._lblSpan_1, "The centre to centre span of the slab is given here")
		Me._lblSupportNo_11.BackColor = System.Drawing.Color.Gainsboro
		Me._lblSupportNo_11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblSupportNo_11.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblSupportNo_11.ForeColor = System.Drawing.Color.Black
		Me._lblSupportNo_11.Location = New System.Drawing.Point(758, 204)
		Me._lblSupportNo_11.Name = "_lblSupportNo_11"
		Me._lblSupportNo_11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblSupportNo_11.Size = New System.Drawing.Size(59, 17)
		Me._lblSupportNo_11.TabIndex = 64
		Me._lblSupportNo_11.Text = "11"
		Me._lblSupportNo_11.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ToolTip1.SetToolTip(Me._lblSupportNo_11, "This gives the number of the support, staring from the left hand side.")
		Me._lblSupportNo_11.Visible = False
		Me._lblSupportNo_10.BackColor = System.Drawing.Color.Gainsboro
		Me._lblSupportNo_10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblSupportNo_10.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblSupportNo_10.ForeColor = System.Drawing.Color.Black
		Me._lblSupportNo_10.Location = New System.Drawing.Point(699, 204)
		Me._lblSupportNo_10.Name = "_lblSupportNo_10"
		Me._lblSupportNo_10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblSupportNo_10.Size = New System.Drawing.Size(59, 17)
		Me._lblSupportNo_10.TabIndex = 63
		Me._lblSupportNo_10.Text = "10"
		Me._lblSupportNo_10.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ToolTip1.SetToolTip(Me._lblSupportNo_10, "This gives the number of the support, staring from the left hand side.")
		Me._lblSupportNo_10.Visible = False
		Me._lblSupportNo_9.BackColor = System.Drawing.Color.Gainsboro
		Me._lblSupportNo_9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblSupportNo_9.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblSupportNo_9.ForeColor = System.Drawing.Color.Black
		Me._lblSupportNo_9.Location = New System.Drawing.Point(640, 204)
		Me._lblSupportNo_9.Name = "_lblSupportNo_9"
		Me._lblSupportNo_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblSupportNo_9.Size = New System.Drawing.Size(59, 17)
		Me._lblSupportNo_9.TabIndex = 62
		Me._lblSupportNo_9.Text = "9"
		Me._lblSupportNo_9.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ToolTip1.SetToolTip(Me._lblSupportNo_9, "This gives the number of the support, staring from the left hand side.")
		Me._lblSupportNo_9.Visible = False
		Me._lblSupportNo_8.BackColor = System.Drawing.Color.Gainsboro
		Me._lblSupportNo_8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblSupportNo_8.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblSupportNo_8.ForeColor = System.Drawing.Color.Black
		Me._lblSupportNo_8.Location = New System.Drawing.Point(581, 204)
		Me._lblSupportNo_8.Name = "_lblSupportNo_8"
		Me._lblSupportNo_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblSupportNo_8.Size = New System.Drawing.Size(59, 17)
		Me._lblSupportNo_8.TabIndex = 61
		Me._lblSupportNo_8.Text = "8"
		Me._lblSupportNo_8.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ToolTip1.SetToolTip(Me._lblSupportNo_8, "This gives the number of the support, staring from the left hand side.")
		Me._lblSupportNo_8.Visible = False
		Me._lblSupportNo_7.BackColor = System.Drawing.Color.Gainsboro
		Me._lblSupportNo_7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblSupportNo_7.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblSupportNo_7.ForeColor = System.Drawing.Color.Black
		Me._lblSupportNo_7.Location = New System.Drawing.Point(522, 204)
		Me._lblSupportNo_7.Name = "_lblSupportNo_7"
		Me._lblSupportNo_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblSupportNo_7.Size = New System.Drawing.Size(59, 17)
		Me._lblSupportNo_7.TabIndex = 60
		Me._lblSupportNo_7.Text = "7"
		Me._lblSupportNo_7.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ToolTip1.SetToolTip(Me._lblSupportNo_7, "This gives the number of the support, staring from the left hand side.")
		Me._lblSupportNo_7.Visible = False
		Me._lblSupportNo_6.BackColor = System.Drawing.Color.Gainsboro
		Me._lblSupportNo_6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblSupportNo_6.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblSupportNo_6.ForeColor = System.Drawing.Color.Black
		Me._lblSupportNo_6.Location = New System.Drawing.Point(463, 204)
		Me._lblSupportNo_6.Name = "_lblSupportNo_6"
		Me._lblSupportNo_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblSupportNo_6.Size = New System.Drawing.Size(59, 17)
		Me._lblSupportNo_6.TabIndex = 59
		Me._lblSupportNo_6.Text = "6"
		Me._lblSupportNo_6.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ToolTip1.SetToolTip(Me._lblSupportNo_6, "This gives the number of the support, staring from the left hand side.")
		Me._lblSupportNo_6.Visible = False
		Me._lblSupportNo_5.BackColor = System.Drawing.Color.Gainsboro
		Me._lblSupportNo_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblSupportNo_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblSupportNo_5.ForeColor = System.Drawing.Color.Black
		Me._lblSupportNo_5.Location = New System.Drawing.Point(404, 204)
		Me._lblSupportNo_5.Name = "_lblSupportNo_5"
		Me._lblSupportNo_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblSupportNo_5.Size = New System.Drawing.Size(59, 17)
		Me._lblSupportNo_5.TabIndex = 58
		Me._lblSupportNo_5.Text = "5"
		Me._lblSupportNo_5.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ToolTip1.SetToolTip(Me._lblSupportNo_5, "This gives the number of the support, staring from the left hand side.")
		Me._lblSupportNo_5.Visible = False
		Me._lblSupportNo_4.BackColor = System.Drawing.Color.Gainsboro
		Me._lblSupportNo_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblSupportNo_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblSupportNo_4.ForeColor = System.Drawing.Color.Black
		Me._lblSupportNo_4.Location = New System.Drawing.Point(345, 204)
		Me._lblSupportNo_4.Name = "_lblSupportNo_4"
		Me._lblSupportNo_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblSupportNo_4.Size = New System.Drawing.Size(59, 17)
		Me._lblSupportNo_4.TabIndex = 57
		Me._lblSupportNo_4.Text = "4"
		Me._lblSupportNo_4.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ToolTip1.SetToolTip(Me._lblSupportNo_4, "This gives the number of the support, staring from the left hand side.")
		Me._lblSupportNo_4.Visible = False
		Me._lblSupportNo_3.BackColor = System.Drawing.Color.Gainsboro
		Me._lblSupportNo_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblSupportNo_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblSupportNo_3.ForeColor = System.Drawing.Color.Black
		Me._lblSupportNo_3.Location = New System.Drawing.Point(286, 204)
		Me._lblSupportNo_3.Name = "_lblSupportNo_3"
		Me._lblSupportNo_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblSupportNo_3.Size = New System.Drawing.Size(59, 17)
		Me._lblSupportNo_3.TabIndex = 56
		Me._lblSupportNo_3.Text = "3"
		Me._lblSupportNo_3.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ToolTip1.SetToolTip(Me._lblSupportNo_3, "This gives the number of the support, staring from the left hand side.")
		Me._lblSupportNo_3.Visible = False
		Me._lblSupportNo_2.BackColor = System.Drawing.Color.Gainsboro
		Me._lblSupportNo_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblSupportNo_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblSupportNo_2.ForeColor = System.Drawing.Color.Black
		Me._lblSupportNo_2.Location = New System.Drawing.Point(227, 204)
		Me._lblSupportNo_2.Name = "_lblSupportNo_2"
		Me._lblSupportNo_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblSupportNo_2.Size = New System.Drawing.Size(59, 17)
		Me._lblSupportNo_2.TabIndex = 55
		Me._lblSupportNo_2.Text = "2"
		Me._lblSupportNo_2.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ToolTip1.SetToolTip(Me._lblSupportNo_2, "This gives the number of the support, staring from the left hand side.")
		Me._lblSupportNo_1.BackColor = System.Drawing.Color.Gainsboro
		Me._lblSupportNo_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblSupportNo_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblSupportNo_1.ForeColor = System.Drawing.Color.Black
		Me._lblSupportNo_1.Location = New System.Drawing.Point(168, 204)
		Me._lblSupportNo_1.Name = "_lblSupportNo_1"
		Me._lblSupportNo_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblSupportNo_1.Size = New System.Drawing.Size(59, 17)
		Me._lblSupportNo_1.TabIndex = 54
		Me._lblSupportNo_1.Text = "1"
		Me._lblSupportNo_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ToolTip1.SetToolTip(Me._lblSupportNo_1, "This gives the number of the support, staring from the left hand side.")
		Me._txtPosMom_1.BackColor = System.Drawing.Color.White
		Me._txtPosMom_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._txtPosMom_1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtPosMom_1.Location = New System.Drawing.Point(201, 125)
		Me._txtPosMom_1.Name = "_txtPosMom_1"
		Me._txtPosMom_1.Size = New System.Drawing.Size(59, 16)
		Me._txtPosMom_1.TabIndex = 443
		Me._txtPosMom_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ToolTip1.SetToolTip(Me._txtPosMom_1, "The positive moment at the critical cross section is given here")
		Me._txtPosMom_2.BackColor = System.Drawing.Color.White
		Me._txtPosMom_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._txtPosMom_2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtPosMom_2.Location = New System.Drawing.Point(260, 125)
		Me._txtPosMom_2.Name = "_txtPosMom_2"
		Me._txtPosMom_2.Size = New System.Drawing.Size(59, 16)
		Me._txtPosMom_2.TabIndex = 444
		Me._txtPosMom_2.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ToolTip1.SetToolTip(Me._txtPosMom_2, "The positive moment at the critical cross section is given here")
		Me._txtPosMom_2.Visible = False
		Me._txtPosMom_3.BackColor = System.Drawing.Color.White
		Me._txtPosMom_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._txtPosMom_3.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtPosMom_3.Location = New System.Drawing.Point(319, 125)
		Me._txtPosMom_3.Name = "_txtPosMom_3"
		Me._txtPosMom_3.Size = New System.Drawing.Size(59, 16)
		Me._txtPosMom_3.TabIndex = 445
		Me._txtPosMom_3.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ToolTip1.SetToolTip(Me._txtPosMom_3, "The positive moment at the critical cross section is given here")
		Me._txtPosMom_3.Visible = False
		Me._txtPosMom_4.BackColor = System.Drawing.Color.White
		Me._txtPosMom_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._txtPosMom_4.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtPosMom_4.Location = New System.Drawing.Point(378, 125)
		Me._txtPosMom_4.Name = "_txtPosMom_4"
		Me._txtPosMom_4.Size = New System.Drawing.Size(59, 16)
		Me._txtPosMom_4.TabIndex = 446
		Me._txtPosMom_4.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ToolTip1.SetToolTip(Me._txtPosMom_4, "The positive moment at the critical cross section is given here")
		Me._txtPosMom_4.Visible = False
		Me._txtPosMom_5.BackColor = System.Drawing.Color.White
		Me._txtPosMom_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._txtPosMom_5.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtPosMom_5.Location = New System.Drawing.Point(437, 125)
		Me._txtPosMom_5.Name = "_txtPosMom_5"
		Me._txtPosMom_5.Size = New System.Drawing.Size(59, 16)
		Me._txtPosMom_5.TabIndex = 447
		Me._txtPosMom_5.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ToolTip1.SetToolTip(Me._txtPosMom_5, "The positive moment at the critical cross section is given here")
		Me._txtPosMom_5.Visible = False
		Me._txtPosMom_6.BackColor = System.Drawing.Color.White
		Me._txtPosMom_6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._txtPosMom_6.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtPosMom_6.Location = New System.Drawing.Point(496, 125)
		Me._txtPosMom_6.Name = "_txtPosMom_6"
		Me._txtPosMom_6.Size = New System.Drawing.Size(59, 16)
		Me._txtPosMom_6.TabIndex = 448
		Me._txtPosMom_6.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ToolTip1.SetToolTip(Me._txtPosMom_6, "The positive moment at the critical cross section is given here")
		Me._txtPosMom_6.Visible = False
		Me._txtPosMom_7.BackColor = System.Drawing.Color.White
		Me._txtPosMom_7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._txtPosMom_7.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtPosMom_7.Location = New System.Drawing.Point(555, 125)
		Me._txtPosMom_7.Name = "_txtPosMom_7"
		Me._txtPosMom_7.Size = New System.Drawing.Size(59, 16)
		Me._txtPosMom_7.TabIndex = 449
		Me._txtPosMom_7.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ToolTip1.SetToolTip(Me._txtPosMom_7, "The positive moment at the critical cross section is given here")
		Me._txtPosMom_7.Visible = False
		Me._txtPosMom_8.BackColor = System.Drawing.Color.White
		Me._txtPosMom_8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._txtPosMom_8.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtPosMom_8.Location = New System.Drawing.Point(614, 125)
		Me._txtPosMom_8.Name = "_txtPosMom_8"
		Me._txtPosMom_8.Size = New System.Drawing.Size(59, 16)
		Me._txtPosMom_8.TabIndex = 450
		Me._txtPosMom_8.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ToolTip1.SetToolTip(Me._txtPosMom_8, "The positive moment at the critical cross section is given here")
		Me._txtPosMom_8.Visible = False
		Me._txtPosMom_9.BackColor = System.Drawing.Color.White
		Me._txtPosMom_9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._txtPosMom_9.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtPosMom_9.Location = New System.Drawing.Point(673, 125)
		Me._txtPosMom_9.Name = "_txtPosMom_9"
		Me._txtPosMom_9.Size = New System.Drawing.Size(59, 16)
		Me._txtPosMom_9.TabIndex = 451
		Me._txtPosMom_9.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ToolTip1.SetToolTip(Me._txtPosMom_9, "The positive moment at the critical cross section is given here")
		Me._txtPosMom_9.Visible = False
		Me._txtPosMom_10.BackColor = System.Drawing.Color.White
		Me._txtPosMom_10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._txtPosMom_10.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtPosMom_10.Location = New System.Drawing.Point(732, 125)
		Me._txtPosMom_10.Name = "_txtPosMom_10"
		Me._txtPosMom_10.Size = New System.Drawing.Size(59, 16)
		Me._txtPosMom_10.TabIndex = 452
		Me._txtPosMom_10.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ToolTip1.SetToolTip(Me._txtPosMom_10, "The positive moment at the critical cross section is given here")
		Me._txtPosMom_10.Visible = False
		Me._txtPosMomCap_1.BackColor = System.Drawing.Color.White
		Me._txtPosMomCap_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._txtPosMomCap_1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtPosMomCap_1.Location = New System.Drawing.Point(201, 141)
		Me._txtPosMomCap_1.Name = "_txtPosMomCap_1"
		Me._txtPosMomCap_1.Size = New System.Drawing.Size(59, 16)
		Me._txtPosMomCap_1.TabIndex = 453
		Me._txtPosMomCap_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ToolTip1.SetToolTip(Me._txtPosMomCap_1, "The positive moment capacity at the critical cross section is given here")
		Me._txtPosMomCap_2.BackColor = System.Drawing.Color.White
		Me._txtPosMomCap_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._txtPosMomCap_2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtPosMomCap_2.Location = New System.Drawing.Point(260, 141)
		Me._txtPosMomCap_2.Name = "_txtPosMomCap_2"
		Me._txtPosMomCap_2.Size = New System.Drawing.Size(59, 16)
		Me._txtPosMomCap_2.TabIndex = 454
		Me._txtPosMomCap_2.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ToolTip1.SetToolTip(Me._txtPosMomCap_2, "The positive moment capacity at the critical cross section is given here")
		Me._txtPosMomCap_2.Visible = False
		Me._txtPosMomCap_3.BackColor = System.Drawing.Color.White
		Me._txtPosMomCap_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._txtPosMomCap_3.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtPosMomCap_3.Location = New System.Drawing.Point(319, 141)
		Me._txtPosMomCap_3.Name = "_txtPosMomCap_3"
		Me._txtPosMomCap_3.Size = New System.Drawing.Size(59, 16)
		Me._txtPosMomCap_3.TabIndex = 455
		Me._txtPosMomCap_3.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ToolTip1.SetToolTip(Me._txtPosMomCap_3, "The positive moment capacity at the critical cross section is given here")
		Me._txtPosMomCap_3.Visible = False
		Me._txtPosMomCap_4.BackColor = System.Drawing.Color.White
		Me._txtPosMomCap_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._txtPosMomCap_4.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtPosMomCap_4.Location = New System.Drawing.Point(378, 141)
		Me._txtPosMomCap_4.Name = "_txtPosMomCap_4"
		Me._txtPosMomCap_4.Size = New System.Drawing.Size(59, 16)
		Me._txtPosMomCap_4.TabIndex = 456
		Me._txtPosMomCap_4.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ToolTip1.SetToolTip(Me._txtPosMomCap_4, "The positive moment capacity at the critical cross section is given here")
		Me._txtPosMomCap_4.Visible = False
		Me._txtPosMomCap_5.BackColor = System.Drawing.Color.White
		Me._txtPosMomCap_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._txtPosMomCap_5.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtPosMomCap_5.Location = New System.Drawing.Point(437, 141)
		Me._txtPosMomCap_5.Name = "_txtPosMomCap_5"
		Me._txtPosMomCap_5.Size = New System.Drawing.Size(59, 16)
		Me._txtPosMomCap_5.TabIndex = 457
		Me._txtPosMomCap_5.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ToolTip1.SetToolTip(Me._txtPosMomCap_5, "The positive moment capacity at the critical cross section is given here")
		Me._txtPosMomCap_5.Visible = False
		Me._txtPosMomCap_6.BackColor = System.Drawing.Color.White
		Me._txtPosMomCap_6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._txtPosMomCap_6.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtPosMomCap_6.Location = New System.Drawing.Point(496, 141)
		Me._txtPosMomCap_6.Name = "_txtPosMomCap_6"
		Me._txtPosMomCap_6.Size = New System.Drawing.Size(59, 16)
		Me._txtPosMomCap_6.TabIndex = 458
		Me._txtPosMomCap_6.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ToolTip1.SetToolTip(Me._txtPosMomCap_6, "The positive moment capacity at the critical cross section is given here")
		Me._txtPosMomCap_6.Visible = False
		Me._txtPosMomCap_7.BackColor = System.Drawing.Color.White
		Me._txtPosMomCap_7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._txtPosMomCap_7.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtPosMomCap_7.Location = New System.Drawing.Point(555, 141)
		Me._txtPosMomCap_7.Name = "_txtPosMomCap_7"
		Me._txtPosMomCap_7.Size = New System.Drawing.Size(59, 16)
		Me._txtPosMomCap_7.TabIndex = 459
		Me._txtPosMomCap_7.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ToolTip1.SetToolTip(Me._txtPosMomCap_7, "The positive moment capacity at the critical cross section is given here")
		Me._txtPosMomCap_7.Visible = False
		Me._txtPosMomCap_8.BackColor = System.Drawing.Color.White
		Me._txtPosMomCap_8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._txtPosMomCap_8.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtPosMomCap_8.Location = New System.Drawing.Point(614, 141)
		Me._txtPosMomCap_8.Name = "_txtPosMomCap_8"
		Me._txtPosMomCap_8.Size = New System.Drawing.Size(59, 16)
		Me._txtPosMomCap_8.TabIndex = 460
		Me._txtPosMomCap_8.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ToolTip1.SetToolTip(Me._txtPosMomCap_8, "The positive moment capacity at the critical cross section is given here")
		Me._txtPosMomCap_8.Visible = False
		Me._txtPosMomCap_9.BackColor = System.Drawing.Color.White
		Me._txtPosMomCap_9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._txtPosMomCap_9.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtPosMomCap_9.Location = New System.Drawing.Point(673, 141)
		Me._txtPosMomCap_9.Name = "_txtPosMomCap_9"
		Me._txtPosMomCap_9.Size = New System.Drawing.Size(59, 16)
		Me._txtPosMomCap_9.TabIndex = 461
		Me._txtPosMomCap_9.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ToolTip1.SetToolTip(Me._txtPosMomCap_9, "The positive moment capacity at the critical cross section is given here")
		Me._txtPosMomCap_9.Visible = False
		Me._txtPosMomCap_10.BackColor = System.Drawing.Color.White
		Me._txtPosMomCap_10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._txtPosMomCap_10.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtPosMomCap_10.Location = New System.Drawing.Point(732, 141)
		Me._txtPosMomCap_10.Name = "_txtPosMomCap_10"
		Me._txtPosMomCap_10.Size = New System.Drawing.Size(59, 16)
		Me._txtPosMomCap_10.TabIndex = 462
		Me._txtPosMomCap_10.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ToolTip1.SetToolTip(Me._txtPosMomCap_10, "The positive moment capacity at the critical cross section is given here")
		Me._txtPosMomCap_10.Visible = False
		Me._txtPosMomOK_1.BackColor = System.Drawing.Color.White
		Me._txtPosMomOK_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._txtPosMomOK_1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtPosMomOK_1.Location = New System.Drawing.Point(201, 157)
		Me._txtPosMomOK_1.Name = "_txtPosMomOK_1"
		Me._txtPosMomOK_1.Size = New System.Drawing.Size(59, 16)
		Me._txtPosMomOK_1.TabIndex = 463
		Me._txtPosMomOK_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ToolTip1.SetToolTip(Me._txtPosMomOK_1, "This box shows OK or NOT OK depending on whether the positive moment capacity is " & _
		"sufficient or not")
		Me._txtPosMomOK_2.BackColor = System.Drawing.Color.White
		Me._txtPosMomOK_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._txtPosMomOK_2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtPosMomOK_2.Location = New System.Drawing.Point(260, 157)
		Me._txtPosMomOK_2.Name = "_txtPosMomOK_2"
		Me._txtPosMomOK_2.Size = New System.Drawing.Size(59, 16)
		Me._txtPosMomOK_2.TabIndex = 464
		Me._txtPosMomOK_2.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ToolTip1.SetToolTip(Me._txtPosMomOK_2, "This box shows OK or NOT OK depending on whether the positive moment capacity is " & _
		"sufficient or not")
		Me._txtPosMomOK_3.BackColor = System.Drawing.Color.White
		Me._txtPosMomOK_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._txtPosMomOK_3.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtPosMomOK_3.Location = New System.Drawing.Point(319, 157)
		Me._txtPosMomOK_3.Name = "_txtPosMomOK_3"
		Me._txtPosMomOK_3.Size = New System.Drawing.Size(59, 16)
		Me._txtPosMomOK_3.TabIndex = 465
		Me._txtPosMomOK_3.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ToolTip1.SetToolTip(Me._txtPosMomOK_3, "This box shows OK or NOT OK depending on whether the positive moment capacity is " & _
		"sufficient or not")
		Me._txtPosMomOK_4.BackColor = System.Drawing.Color.White
		Me._txtPosMomOK_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._txtPosMomOK_4.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtPosMomOK_4.Location = New System.Drawing.Point(378, 157)
		Me._txtPosMomOK_4.Name = "_txtPosMomOK_4"
		Me._txtPosMomOK_4.Size = New System.Drawing.Size(59, 16)
		Me._txtPosMomOK_4.TabIndex = 466
		Me._txtPosMomOK_4.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ToolTip1.SetToolTip(Me._txtPosMomOK_4, "This box shows OK or NOT OK depending on whether the positive moment capacity is " & _
		"sufficient or not")
		Me._txtPosMomOK_5.BackColor = System.Drawing.Color.White
		Me._txtPosMomOK_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._txtPosMomOK_5.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtPosMomOK_5.Location = New System.Drawing.Point(437, 157)
		Me._txtPosMomOK_5.Name = "_txtPosMomOK_5"
		Me._txtPosMomOK_5.Size = New System.Drawing.Size(59, 16)
		Me._txtPosMomOK_5.TabIndex = 467
		Me._txtPosMomOK_5.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ToolTip1.SetToolTip(Me._txtPosMomOK_5, "This box shows OK or NOT OK depending on whether the positive moment capacity is " & _
		"sufficient or not")
		Me._txtPosMomOK_6.BackColor = System.Drawing.Color.White
		Me._txtPosMomOK_6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._txtPosMomOK_6.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtPosMomOK_6.Location = New System.Drawing.Point(496, 157)
		Me._txtPosMomOK_6.Name = "_txtPosMomOK_6"
		Me._txtPosMomOK_6.Size = New System.Drawing.Size(59, 16)
		Me._txtPosMomOK_6.TabIndex = 468
		Me._txtPosMomOK_6.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ToolTip1.SetToolTip(Me._txtPosMomOK_6, "This box shows OK or NOT OK depending on whether the positive moment capacity is " & _
		"sufficient or not")
		Me._txtPosMomOK_7.BackColor = System.Drawing.Color.White
		Me._txtPosMomOK_7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._txtPosMomOK_7.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtPosMomOK_7.Location = New System.Drawing.Point(555, 157)
		Me._txtPosMomOK_7.Name = "_txtPosMomOK_7"
		Me._txtPosMomOK_7.Size = New System.Drawing.Size(59, 16)
		Me._txtPosMomOK_7.TabIndex = 469
		Me._txtPosMomOK_7.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ToolTip1.SetToolTip(Me._txtPosMomOK_7, "This box shows OK or NOT OK depending on whether the positive moment capacity is " & _
		"sufficient or not")
		Me._txtPosMomOK_8.BackColor = System.Drawing.Color.White
		Me._txtPosMomOK_8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._txtPosMomOK_8.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtPosMomOK_8.Location = New System.Drawing.Point(614, 157)
		Me._txtPosMomOK_8.Name = "_txtPosMomOK_8"
		Me._txtPosMomOK_8.Size = New System.Drawing.Size(59, 16)
		Me._txtPosMomOK_8.TabIndex = 470
		Me._txtPosMomOK_8.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ToolTip1.SetToolTip(Me._txtPosMomOK_8, "This box shows OK or NOT OK depending on whether the positive moment capacity is " & _
		"sufficient or not")
		Me._txtPosMomOK_9.BackColor = System.Drawing.Color.White
		Me._txtPosMomOK_9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._txtPosMomOK_9.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtPosMomOK_9.Location = New System.Drawing.Point(673, 157)
		Me._txtPosMomOK_9.Name = "_txtPosMomOK_9"
		Me._txtPosMomOK_9.Size = New System.Drawing.Size(59, 16)
		Me._txtPosMomOK_9.TabIndex = 471
		Me._txtPosMomOK_9.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ToolTip1.SetToolTip(Me._txtPosMomOK_9, "This box shows OK or NOT OK depending on whether the positive moment capacity is " & _
		"sufficient or not")
		Me._txtPosMomOK_10.BackColor = System.Drawing.Color.White
		Me._txtPosMomOK_10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._txtPosMomOK_10.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtPosMomOK_10.Location = New System.Drawing.Point(732, 157)
		Me._txtPosMomOK_10.Name = "_txtPosMomOK_10"
		Me._txtPosMomOK_10.Size = New System.Drawing.Size(59, 16)
		Me._txtPosMomOK_10.TabIndex = 472
		Me._txtPosMomOK_10.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ToolTip1.SetToolTip(Me._txtPosMomOK_10, "This box shows OK or NOT OK depending on whether the positive moment capacity is " & _
		"sufficient or not")
		Me._txtDef_1.BackColor = System.Drawing.Color.White
		Me._txtDef_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._txtDef_1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtDef_1.Location = New System.Drawing.Point(201, 491)
		Me._txtDef_1.Name = "_txtDef_1"
		Me._txtDef_1.Size = New System.Drawing.Size(59, 16)
		Me._txtDef_1.TabIndex = 473
		Me._txtDef_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ToolTip1.SetToolTip(Me._txtDef_1, "The long term deflection values are shown here")
		Me._txtDef_2.BackColor = System.Drawing.Color.White
		Me._txtDef_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._txtDef_2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtDef_2.Location = New System.Drawing.Point(260, 491)
		Me._txtDef_2.Name = "_txtDef_2"
		Me._txtDef_2.Size = New System.Drawing.Size(59, 16)
		Me._txtDef_2.TabIndex = 474
		Me._txtDef_2.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ToolTip1.SetToolTip(Me._txtDef_2, "The long term deflection values are shown here")
		Me._txtDef_2.Visible = False
		Me._txtDef_3.BackColor = System.Drawing.Color.White
		Me._txtDef_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
	End Sub
End Class
