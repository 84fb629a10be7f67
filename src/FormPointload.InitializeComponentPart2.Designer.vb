Partial Class FormPointload
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart2()
		Me._txtendpoint_3.Location = New System.Drawing.Point(376, 43)
		Me._txtendpoint_3.MaxLength = 0
		Me._txtendpoint_3.Multiline = true
		Me._txtendpoint_3.Name = "_txtendpoint_3"
		Me._txtendpoint_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtendpoint_3.Size = New System.Drawing.Size(57, 19)
		Me._txtendpoint_3.TabIndex = 78
		Me._txtendpoint_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me._txtendpoint_3, "Enter the coordinate from the leftmost support where the moving load can begin to" &
        " act.")
		Me._txtendpoint_3.Visible = false
		Me._txtendpoint_2.AcceptsReturn = true
		Me._txtendpoint_2.BackColor = System.Drawing.Color.White
		Me._txtendpoint_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtendpoint_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtendpoint_2.Location = New System.Drawing.Point(320, 43)
		Me._txtendpoint_2.MaxLength = 0
		Me._txtendpoint_2.Multiline = true
		Me._txtendpoint_2.Name = "_txtendpoint_2"
		Me._txtendpoint_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtendpoint_2.Size = New System.Drawing.Size(57, 19)
		Me._txtendpoint_2.TabIndex = 77
		Me._txtendpoint_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me._txtendpoint_2, "Enter the coordinate from the leftmost support where the moving load can begin to" &
        " act.")
		Me._txtendpoint_2.Visible = false
		Me._txtendpoint_1.AcceptsReturn = true
		Me._txtendpoint_1.BackColor = System.Drawing.Color.White
		Me._txtendpoint_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtendpoint_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtendpoint_1.Location = New System.Drawing.Point(264, 43)
		Me._txtendpoint_1.MaxLength = 0
		Me._txtendpoint_1.Multiline = true
		Me._txtendpoint_1.Name = "_txtendpoint_1"
		Me._txtendpoint_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtendpoint_1.Size = New System.Drawing.Size(57, 19)
		Me._txtendpoint_1.TabIndex = 76
		Me._txtendpoint_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me._txtendpoint_1, "Enter the coordinate from the leftmost support where the moving load can begin to" &
        " act.")
		Me._txtendpoint_1.Visible = false
		Me._txtstartpoint_9.AcceptsReturn = true
		Me._txtstartpoint_9.BackColor = System.Drawing.Color.White
		Me._txtstartpoint_9.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtstartpoint_9.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtstartpoint_9.Location = New System.Drawing.Point(712, 19)
		Me._txtstartpoint_9.MaxLength = 0
		Me._txtstartpoint_9.Multiline = true
		Me._txtstartpoint_9.Name = "_txtstartpoint_9"
		Me._txtstartpoint_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtstartpoint_9.Size = New System.Drawing.Size(57, 19)
		Me._txtstartpoint_9.TabIndex = 74
		Me._txtstartpoint_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me._txtstartpoint_9, "Enter the coordinate from the leftmost support where the moving load can begin to" &
        " act.")
		Me._txtstartpoint_9.Visible = false
		Me._txtstartpoint_8.AcceptsReturn = true
		Me._txtstartpoint_8.BackColor = System.Drawing.Color.White
		Me._txtstartpoint_8.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtstartpoint_8.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtstartpoint_8.Location = New System.Drawing.Point(656, 19)
		Me._txtstartpoint_8.MaxLength = 0
		Me._txtstartpoint_8.Multiline = true
		Me._txtstartpoint_8.Name = "_txtstartpoint_8"
		Me._txtstartpoint_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtstartpoint_8.Size = New System.Drawing.Size(57, 19)
		Me._txtstartpoint_8.TabIndex = 73
		Me._txtstartpoint_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me._txtstartpoint_8, "Enter the coordinate from the leftmost support where the moving load can begin to" &
        " act.")
		Me._txtstartpoint_8.Visible = false
		Me._txtstartpoint_7.AcceptsReturn = true
		Me._txtstartpoint_7.BackColor = System.Drawing.Color.White
		Me._txtstartpoint_7.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtstartpoint_7.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtstartpoint_7.Location = New System.Drawing.Point(600, 19)
		Me._txtstartpoint_7.MaxLength = 0
		Me._txtstartpoint_7.Multiline = true
		Me._txtstartpoint_7.Name = "_txtstartpoint_7"
		Me._txtstartpoint_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtstartpoint_7.Size = New System.Drawing.Size(57, 19)
		Me._txtstartpoint_7.TabIndex = 72
		Me._txtstartpoint_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me._txtstartpoint_7, "Enter the coordinate from the leftmost support where the moving load can begin to" &
        " act.")
		Me._txtstartpoint_7.Visible = false
		Me._txtstartpoint_6.AcceptsReturn = true
		Me._txtstartpoint_6.BackColor = System.Drawing.Color.White
		Me._txtstartpoint_6.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtstartpoint_6.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtstartpoint_6.Location = New System.Drawing.Point(544, 19)
		Me._txtstartpoint_6.MaxLength = 0
		Me._txtstartpoint_6.Multiline = true
		Me._txtstartpoint_6.Name = "_txtstartpoint_6"
		Me._txtstartpoint_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtstartpoint_6.Size = New System.Drawing.Size(57, 19)
		Me._txtstartpoint_6.TabIndex = 71
		Me._txtstartpoint_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me._txtstartpoint_6, "Enter the coordinate from the leftmost support where the moving load can begin to" &
        " act.")
		Me._txtstartpoint_6.Visible = false
		Me._txtstartpoint_5.AcceptsReturn = true
		Me._txtstartpoint_5.BackColor = System.Drawing.Color.White
		Me._txtstartpoint_5.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtstartpoint_5.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtstartpoint_5.Location = New System.Drawing.Point(488, 19)
		Me._txtstartpoint_5.MaxLength = 0
		Me._txtstartpoint_5.Multiline = true
		Me._txtstartpoint_5.Name = "_txtstartpoint_5"
		Me._txtstartpoint_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtstartpoint_5.Size = New System.Drawing.Size(57, 19)
		Me._txtstartpoint_5.TabIndex = 70
		Me._txtstartpoint_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me._txtstartpoint_5, "Enter the coordinate from the leftmost support where the moving load can begin to" &
        " act.")
		Me._txtstartpoint_5.Visible = false
		Me._txtstartpoint_4.AcceptsReturn = true
		Me._txtstartpoint_4.BackColor = System.Drawing.Color.White
		Me._txtstartpoint_4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtstartpoint_4.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtstartpoint_4.Location = New System.Drawing.Point(432, 19)
		Me._txtstartpoint_4.MaxLength = 0
		Me._txtstartpoint_4.Multiline = true
		Me._txtstartpoint_4.Name = "_txtstartpoint_4"
		Me._txtstartpoint_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtstartpoint_4.Size = New System.Drawing.Size(57, 19)
		Me._txtstartpoint_4.TabIndex = 69
		Me._txtstartpoint_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me._txtstartpoint_4, "Enter the coordinate from the leftmost support where the moving load can begin to" &
        " act.")
		Me._txtstartpoint_4.Visible = false
		Me._txtstartpoint_3.AcceptsReturn = true
		Me._txtstartpoint_3.BackColor = System.Drawing.Color.White
		Me._txtstartpoint_3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtstartpoint_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtstartpoint_3.Location = New System.Drawing.Point(376, 19)
		Me._txtstartpoint_3.MaxLength = 0
		Me._txtstartpoint_3.Multiline = true
		Me._txtstartpoint_3.Name = "_txtstartpoint_3"
		Me._txtstartpoint_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtstartpoint_3.Size = New System.Drawing.Size(57, 19)
		Me._txtstartpoint_3.TabIndex = 68
		Me._txtstartpoint_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me._txtstartpoint_3, "Enter the coordinate from the leftmost support where the moving load can begin to" &
        " act.")
		Me._txtstartpoint_3.Visible = false
		Me._txtstartpoint_2.AcceptsReturn = true
		Me._txtstartpoint_2.BackColor = System.Drawing.Color.White
		Me._txtstartpoint_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtstartpoint_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtstartpoint_2.Location = New System.Drawing.Point(320, 19)
		Me._txtstartpoint_2.MaxLength = 0
		Me._txtstartpoint_2.Multiline = true
		Me._txtstartpoint_2.Name = "_txtstartpoint_2"
		Me._txtstartpoint_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtstartpoint_2.Size = New System.Drawing.Size(57, 19)
		Me._txtstartpoint_2.TabIndex = 67
		Me._txtstartpoint_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me._txtstartpoint_2, "Enter the coordinate from the leftmost support where the moving load can begin to" &
        " act.")
		Me._txtstartpoint_2.Visible = false
		Me._txtstartpoint_1.AcceptsReturn = true
		Me._txtstartpoint_1.BackColor = System.Drawing.Color.White
		Me._txtstartpoint_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtstartpoint_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtstartpoint_1.Location = New System.Drawing.Point(264, 19)
		Me._txtstartpoint_1.MaxLength = 0
		Me._txtstartpoint_1.Multiline = true
		Me._txtstartpoint_1.Name = "_txtstartpoint_1"
		Me._txtstartpoint_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtstartpoint_1.Size = New System.Drawing.Size(57, 19)
		Me._txtstartpoint_1.TabIndex = 66
		Me._txtstartpoint_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me._txtstartpoint_1, "Enter the coordinate from the leftmost support where the moving load can begin to" &
        " act.")
		Me._txtstartpoint_1.Visible = false
		Me._txtendpoint_0.AcceptsReturn = true
		Me._txtendpoint_0.BackColor = System.Drawing.Color.White
		Me._txtendpoint_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtendpoint_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtendpoint_0.Location = New System.Drawing.Point(208, 43)
		Me._txtendpoint_0.MaxLength = 0
		Me._txtendpoint_0.Multiline = true
		Me._txtendpoint_0.Name = "_txtendpoint_0"
		Me._txtendpoint_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtendpoint_0.Size = New System.Drawing.Size(57, 19)
		Me._txtendpoint_0.TabIndex = 75
		Me._txtendpoint_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me._txtendpoint_0, "Enter the coordinate from the leftmost support where the moving load can begin to" &
        " act.")
		Me._txtendpoint_0.Visible = false
		Me._txtstartpoint_0.AcceptsReturn = true
		Me._txtstartpoint_0.BackColor = System.Drawing.Color.White
		Me._txtstartpoint_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtstartpoint_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtstartpoint_0.Location = New System.Drawing.Point(208, 19)
		Me._txtstartpoint_0.MaxLength = 0
		Me._txtstartpoint_0.Multiline = true
		Me._txtstartpoint_0.Name = "_txtstartpoint_0"
		Me._txtstartpoint_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtstartpoint_0.Size = New System.Drawing.Size(57, 19)
		Me._txtstartpoint_0.TabIndex = 65
		Me._txtstartpoint_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me._txtstartpoint_0, "Enter the coordinate from the leftmost support where the moving load can begin to" &
        " act.")
		Me._txtstartpoint_0.Visible = false
		Me.lblWheelLength.BackColor = System.Drawing.Color.Transparent
		Me.lblWheelLength.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblWheelLength.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblWheelLength.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblWheelLength.Location = New System.Drawing.Point(8, 115)
		Me.lblWheelLength.Name = "lblWheelLength"
		Me.lblWheelLength.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblWheelLength.Size = New System.Drawing.Size(201, 19)
		Me.lblWheelLength.TabIndex = 182
		Me.lblWheelLength.Text = "Dist. betwn wheels along vehicle (mm)"
		Me.ToolTip1.SetToolTip(Me.lblWheelLength, "Shows the distance between the wheels of a vehicle, perpendicular to the span dir" &
        "ection.")
		Me.lblWheelWidth.BackColor = System.Drawing.Color.Transparent
		Me.lblWheelWidth.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblWheelWidth.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblWheelWidth.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblWheelWidth.Location = New System.Drawing.Point(8, 91)
		Me.lblWheelWidth.Name = "lblWheelWidth"
		Me.lblWheelWidth.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblWheelWidth.Size = New System.Drawing.Size(201, 19)
		Me.lblWheelWidth.TabIndex = 180
		Me.lblWheelWidth.Text = "Dist. betwn wheels across vehicle (mm)"
		Me.ToolTip1.SetToolTip(Me.lblWheelWidth, "Shows the distance between the wheels of a vehicle, along the span direction.")
		Me.ibiAnalPos.BackColor = System.Drawing.Color.Transparent
		Me.ibiAnalPos.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.ibiAnalPos.Cursor = System.Windows.Forms.Cursors.Default
		Me.ibiAnalPos.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ibiAnalPos.Location = New System.Drawing.Point(8, 67)
		Me.ibiAnalPos.Name = "ibiAnalPos"
		Me.ibiAnalPos.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ibiAnalPos.Size = New System.Drawing.Size(201, 19)
		Me.ibiAnalPos.TabIndex = 168
		Me.ibiAnalPos.Text = "No of positions to analyse (max 20)"
		Me.ToolTip1.SetToolTip(Me.ibiAnalPos, "Shows the number of positions at which the moving load will be analysed.")
		Me.ibiendpoint.BackColor = System.Drawing.Color.Transparent
		Me.ibiendpoint.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.ibiendpoint.Cursor = System.Windows.Forms.Cursors.Default
		Me.ibiendpoint.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ibiendpoint.Location = New System.Drawing.Point(8, 43)
		Me.ibiendpoint.Name = "ibiendpoint"
		Me.ibiendpoint.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ibiendpoint.Size = New System.Drawing.Size(201, 19)
		Me.ibiendpoint.TabIndex = 61
		Me.ibiendpoint.Text = "End Coordinate (mm)"
		Me.ToolTip1.SetToolTip(Me.ibiendpoint, "Shows the end coordinate for the moving load beyond which the load cannot move.")
		Me.ibistart.BackColor = System.Drawing.Color.Transparent
		Me.ibistart.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.ibistart.Cursor = System.Windows.Forms.Cursors.Default
		Me.ibistart.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ibistart.Location = New System.Drawing.Point(8, 19)
		Me.ibistart.Name = "ibistart"
		Me.ibistart.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ibistart.Size = New System.Drawing.Size(201, 19)
		Me.ibistart.TabIndex = 60
		Me.ibistart.Text = "Start Coordinate (mm)"
		Me.ToolTip1.SetToolTip(Me.ibistart, "Shows the coordinate of the first point at which the moving load can act.")
		Me._txtlineloadwidth_9.AcceptsReturn = true
		Me._txtlineloadwidth_9.BackColor = System.Drawing.Color.White
		Me._txtlineloadwidth_9.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtlineloadwidth_9.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtlineloadwidth_9.Location = New System.Drawing.Point(712, 17)
		Me._txtlineloadwidth_9.MaxLength = 0
		Me._txtlineloadwidth_9.Multiline = true
		Me._txtlineloadwidth_9.Name = "_txtlineloadwidth_9"
		Me._txtlineloadwidth_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtlineloadwidth_9.Size = New System.Drawing.Size(57, 19)
		Me._txtlineloadwidth_9.TabIndex = 124
		Me._txtlineloadwidth_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me._txtlineloadwidth_9, "Enter the width of the line load.")
		Me._txtlineloadwidth_9.Visible = false
		Me._txtlineloadwidth_8.AcceptsReturn = true
		Me._txtlineloadwidth_8.BackColor = System.Drawing.Color.White
		Me._txtlineloadwidth_8.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtlineloadwidth_8.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtlineloadwidth_8.Location = New System.Drawing.Point(656, 17)
		Me._txtlineloadwidth_8.MaxLength = 0
		Me._txtlineloadwidth_8.Multiline = true
		Me._txtlineloadwidth_8.Name = "_txtlineloadwidth_8"
		Me._txtlineloadwidth_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtlineloadwidth_8.Size = New System.Drawing.Size(57, 19)
		Me._txtlineloadwidth_8.TabIndex = 123
		Me._txtlineloadwidth_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me._txtlineloadwidth_8, "Enter the width of the line load.")
		Me._txtlineloadwidth_8.Visible = false
		Me._txtlineloadwidth_7.AcceptsReturn = true
		Me._txtlineloadwidth_7.BackColor = System.Drawing.Color.White
		Me._txtlineloadwidth_7.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtlineloadwidth_7.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtlineloadwidth_7.Location = New System.Drawing.Point(600, 17)
		Me._txtlineloadwidth_7.MaxLength = 0
		Me._txtlineloadwidth_7.Multiline = true
		Me._txtlineloadwidth_7.Name = "_txtlineloadwidth_7"
		Me._txtlineloadwidth_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtlineloadwidth_7.Size = New System.Drawing.Size(57, 19)
		Me._txtlineloadwidth_7.TabIndex = 122
		Me._txtlineloadwidth_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me._txtlineloadwidth_7, "Enter the width of the line load.")
		Me._txtlineloadwidth_7.Visible = false
		Me._txtlineloadwidth_6.AcceptsReturn = true
		Me._txtlineloadwidth_6.BackColor = System.Drawing.Color.White
		Me._txtlineloadwidth_6.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtlineloadwidth_6.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtlineloadwidth_6.Location = New System.Drawing.Point(544, 17)
		Me._txtlineloadwidth_6.MaxLength = 0
		Me._txtlineloadwidth_6.Multiline = true
		Me._txtlineloadwidth_6.Name = "_txtlineloadwidth_6"
		Me._txtlineloadwidth_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtlineloadwidth_6.Size = New System.Drawing.Size(57, 19)
		Me._txtlineloadwidth_6.TabIndex = 121
		Me._txtlineloadwidth_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me._txtlineloadwidth_6, "Enter the width of the line load.")
		Me._txtlineloadwidth_6.Visible = false
		Me._txtlineloadwidth_5.AcceptsReturn = true
		Me._txtlineloadwidth_5.BackColor = System.Drawing.Color.White
		Me._txtlineloadwidth_5.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtlineloadwidth_5.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtlineloadwidth_5.Location = New System.Drawing.Point(488, 17)
		Me._txtlineloadwidth_5.MaxLength = 0
		Me._txtlineloadwidth_5.Multiline = true
		Me._txtlineloadwidth_5.Name = "_txtlineloadwidth_5"
		Me._txtlineloadwidth_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtlineloadwidth_5.Size = New System.Drawing.Size(57, 19)
		Me._txtlineloadwidth_5.TabIndex = 120
		Me._txtlineloadwidth_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me._txtlineloadwidth_5, "Enter the width of the line load.")
		Me._txtlineloadwidth_5.Visible = false
		Me._txtlineloadwidth_4.AcceptsReturn = true
		Me._txtlineloadwidth_4.BackColor = System.Drawing.Color.White
		Me._txtlineloadwidth_4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtlineloadwidth_4.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtlineloadwidth_4.Location = New System.Drawing.Point(432, 17)
		Me._txtlineloadwidth_4.MaxLength = 0
		Me._txtlineloadwidth_4.Multiline = true
		Me._txtlineloadwidth_4.Name = "_txtlineloadwidth_4"
		Me._txtlineloadwidth_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtlineloadwidth_4.Size = New System.Drawing.Size(57, 19)
		Me._txtlineloadwidth_4.TabIndex = 119
		Me._txtlineloadwidth_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me._txtlineloadwidth_4, "Enter the width of the line load.")
		Me._txtlineloadwidth_4.Visible = false
		Me._txtlineloadwidth_3.AcceptsReturn = true
		Me._txtlineloadwidth_3.BackColor = System.Drawing.Color.White
		Me._txtlineloadwidth_3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtlineloadwidth_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtlineloadwidth_3.Location = New System.Drawing.Point(376, 17)
		Me._txtlineloadwidth_3.MaxLength = 0
		Me._txtlineloadwidth_3.Multiline = true
		Me._txtlineloadwidth_3.Name = "_txtlineloadwidth_3"
		Me._txtlineloadwidth_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtlineloadwidth_3.Size = New System.Drawing.Size(57, 19)
		Me._txtlineloadwidth_3.TabIndex = 118
		Me._txtlineloadwidth_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me._txtlineloadwidth_3, "Enter the width of the line load.")
		Me._txtlineloadwidth_3.Visible = false
		Me._txtlineloadwidth_2.AcceptsReturn = true
		Me._txtlineloadwidth_2.BackColor = System.Drawing.Color.White
		Me._txtlineloadwidth_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtlineloadwidth_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtlineloadwidth_2.Location = New System.Drawing.Point(320, 17)
		Me._txtlineloadwidth_2.MaxLength = 0
		Me._txtlineloadwidth_2.Multiline = true
		Me._txtlineloadwidth_2.Name = "_txtlineloadwidth_2"
		Me._txtlineloadwidth_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtlineloadwidth_2.Size = New System.Drawing.Size(57, 19)
		Me._txtlineloadwidth_2.TabIndex = 117
		Me._txtlineloadwidth_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me._txtlineloadwidth_2, "Enter the width of the line load.")
		Me._txtlineloadwidth_2.Visible = false
		Me._txtlineloadwidth_1.AcceptsReturn = true
		Me._txtlineloadwidth_1.BackColor = System.Drawing.Color.White
		Me._txtlineloadwidth_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtlineloadwidth_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtlineloadwidth_1.Location = New System.Drawing.Point(264, 17)
		Me._txtlineloadwidth_1.MaxLength = 0
		Me._txtlineloadwidth_1.Multiline = true
		Me._txtlineloadwidth_1.Name = "_txtlineloadwidth_1"
		Me._txtlineloadwidth_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtlineloadwidth_1.Size = New System.Drawing.Size(57, 19)
		Me._txtlineloadwidth_1.TabIndex = 116
		Me._txtlineloadwidth_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me._txtlineloadwidth_1, "Enter the width of the line load.")
		Me._txtlineloadwidth_1.Visible = false
		Me._txtlineloadwidth_0.AcceptsReturn = true
		Me._txtlineloadwidth_0.BackColor = System.Drawing.Color.White
		Me._txtlineloadwidth_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtlineloadwidth_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtlineloadwidth_0.Location = New System.Drawing.Point(208, 17)
		Me._txtlineloadwidth_0.MaxLength = 0
		Me._txtlineloadwidth_0.Multiline = true
		Me._txtlineloadwidth_0.Name = "_txtlineloadwidth_0"
		Me._txtlineloadwidth_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtlineloadwidth_0.Size = New System.Drawing.Size(57, 19)
		Me._txtlineloadwidth_0.TabIndex = 115
		Me._txtlineloadwidth_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me._txtlineloadwidth_0, "Enter the width of the line load.")
		Me._txtlineloadwidth_0.Visible = false
		Me.ibilineloadwidth.BackColor = System.Drawing.Color.Transparent
		Me.ibilineloadwidth.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.ibilineloadwidth.Cursor = System.Windows.Forms.Cursors.Default
		Me.ibilineloadwidth.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ibilineloadwidth.Location = New System.Drawing.Point(8, 17)
		Me.ibilineloadwidth.Name = "ibilineloadwidth"
		Me.ibilineloadwidth.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ibilineloadwidth.Size = New System.Drawing.Size(201, 19)
		Me.ibilineloadwidth.TabIndex = 64
		Me.ibilineloadwidth.Text = "Load Width (mm)"
		Me.ToolTip1.SetToolTip(Me.ibilineloadwidth, "Shows the width of the line load.")
		Me._txtxcoordinate_9.AcceptsReturn = true
		Me._txtxcoordinate_9.BackColor = System.Drawing.Color.White
		Me._txtxcoordinate_9.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtxcoordinate_9.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtxcoordinate_9.Location = New System.Drawing.Point(723, 316)
		Me._txtxcoordinate_9.MaxLength = 0
		Me._txtxcoordinate_9.Multiline = true
		Me._txtxcoordinate_9.Name = "_txtxcoordinate_9"
		Me._txtxcoordinate_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtxcoordinate_9.Size = New System.Drawing.Size(57, 19)
		Me._txtxcoordinate_9.TabIndex = 34
		Me._txtxcoordinate_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me._txtxcoordinate_9, "Enter the coordinate from the leftmost support to where the load acts.")
		Me._txtxcoordinate_9.Visible = false
		Me._txtxcoordinate_8.AcceptsReturn = true
		Me._txtxcoordinate_8.BackColor = System.Drawing.Color.White
		Me._txtxcoordinate_8.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtxcoordinate_8.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtxcoordinate_8.Location = New System.Drawing.Point(667, 316)
		Me._txtxcoordinate_8.MaxLength = 0
		Me._txtxcoordinate_8.Multiline = true
		Me._txtxcoordinate_8.Name = "_txtxcoordinate_8"
		Me._txtxcoordinate_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtxcoordinate_8.Size = New System.Drawing.Size(57, 19)
		Me._txtxcoordinate_8.TabIndex = 33
		Me._txtxcoordinate_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me._txtxcoordinate_8, "Enter the coordinate from the leftmost support to where the load acts.")
		Me._txtxcoordinate_8.Visible = false
		Me._txtxcoordinate_7.AcceptsReturn = true
		Me._txtxcoordinate_7.BackColor = System.Drawing.Color.White
		Me._txtxcoordinate_7.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtxcoordinate_7.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtxcoordinate_7.Location = New System.Drawing.Point(611, 316)
		Me._txtxcoordinate_7.MaxLength = 0
		Me._txtxcoordinate_7.Multiline = true
		Me._txtxcoordinate_7.Name = "_txtxcoordinate_7"
		Me._txtxcoordinate_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtxcoordinate_7.Size = New System.Drawing.Size(57, 19)
		Me._txtxcoordinate_7.TabIndex = 32
		Me._txtxcoordinate_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me._txtxcoordinate_7, "Enter the coordinate from the leftmost support to where the load acts.")
		Me._txtxcoordinate_7.Visible = false
		Me._txtxcoordinate_6.AcceptsReturn = true
		Me._txtxcoordinate_6.BackColor = System.Drawing.Color.White
		Me._txtxcoordinate_6.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtxcoordinate_6.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtxcoordinate_6.Location = New System.Drawing.Point(555, 316)
		Me._txtxcoordinate_6.MaxLength = 0
		Me._txtxcoordinate_6.Multiline = true
		Me._txtxcoordinate_6.Name = "_txtxcoordinate_6"
		Me._txtxcoordinate_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtxcoordinate_6.Size = New System.Drawing.Size(57, 19)
		Me._txtxcoordinate_6.TabIndex = 31
		Me._txtxcoordinate_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me._txtxcoordinate_6, "Enter the coordinate from the leftmost support to where the load acts.")
		Me._txtxcoordinate_6.Visible = false
		Me._txtxcoordinate_5.AcceptsReturn = true
		Me._txtxcoordinate_5.BackColor = System.Drawing.Color.White
		Me._txtxcoordinate_5.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtxcoordinate_5.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtxcoordinate_5.Location = New System.Drawing.Point(499, 316)
		Me._txtxcoordinate_5.MaxLength = 0
		Me._txtxcoordinate_5.Multiline = true
		Me._txtxcoordinate_5.Name = "_txtxcoordinate_5"
		Me._txtxcoordinate_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtxcoordinate_5.Size = New System.Drawing.Size(57, 19)
		Me._txtxcoordinate_5.TabIndex = 30
		Me._txtxcoordinate_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me._txtxcoordinate_5, "Enter the coordinate from the leftmost support to where the load acts.")
		Me._txtxcoordinate_5.Visible = false
		Me._txtxcoordinate_4.AcceptsReturn = true
		Me._txtxcoordinate_4.BackColor = System.Drawing.Color.White
		Me._txtxcoordinate_4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtxcoordinate_4.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtxcoordinate_4.Location = New System.Drawing.Point(443, 316)
		Me._txtxcoordinate_4.MaxLength = 0
		Me._txtxcoordinate_4.Multiline = true
		Me._txtxcoordinate_4.Name = "_txtxcoordinate_4"
		Me._txtxcoordinate_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtxcoordinate_4.Size = New System.Drawing.Size(57, 19)
		Me._txtxcoordinate_4.TabIndex = 29
		Me._txtxcoordinate_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me._txtxcoordinate_4, "Enter the coordinate from the leftmost support to where the load acts.")
		Me._txtxcoordinate_4.Visible = false
		Me._txtxcoordinate_3.AcceptsReturn = true
		Me._txtxcoordinate_3.BackColor = System.Drawing.Color.White
		Me._txtxcoordinate_3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtxcoordinate_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtxcoordinate_3.Location = New System.Drawing.Point(387, 316)
		Me._txtxcoordinate_3.MaxLength = 0
		Me._txtxcoordinate_3.Multiline = true
		Me._txtxcoordinate_3.Name = "_txtxcoordinate_3"
		Me._txtxcoordinate_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtxcoordinate_3.Size = New System.Drawing.Size(57, 19)
		Me._txtxcoordinate_3.TabIndex = 28
		Me._txtxcoordinate_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me._txtxcoordinate_3, "Enter the coordinate from the leftmost support to where the load acts.")
		Me._txtxcoordinate_3.Visible = false
		Me._txtxcoordinate_2.AcceptsReturn = true
		Me._txtxcoordinate_2.BackColor = System.Drawing.Color.White
		Me._txtxcoordinate_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtxcoordinate_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtxcoordinate_2.Location = New System.Drawing.Point(331, 316)
		Me._txtxcoordinate_2.MaxLength = 0
		Me._txtxcoordinate_2.Multiline = true
		Me._txtxcoordinate_2.Name = "_txtxcoordinate_2"
		Me._txtxcoordinate_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtxcoordinate_2.Size = New System.Drawing.Size(57, 19)
		Me._txtxcoordinate_2.TabIndex = 27
		Me._txtxcoordinate_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me._txtxcoordinate_2, "Enter the coordinate from the leftmost support to where the load acts.")
		Me._txtxcoordinate_2.Visible = false
		Me._txtxcoordinate_1.AcceptsReturn = true
		Me._txtxcoordinate_1.BackColor = System.Drawing.Color.White
		Me._txtxcoordinate_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtxcoordinate_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtxcoordinate_1.Location = New System.Drawing.Point(275, 316)
		Me._txtxcoordinate_1.MaxLength = 0
		Me._txtxcoordinate_1.Multiline = true
		Me._txtxcoordinate_1.Name = "_txtxcoordinate_1"
		Me._txtxcoordinate_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtxcoordinate_1.Size = New System.Drawing.Size(57, 19)
		Me._txtxcoordinate_1.TabIndex = 26
		Me._txtxcoordinate_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me._txtxcoordinate_1, "Enter the coordinate from the leftmost support to where the load acts.")
		Me._txtxcoordinate_1.Visible = false
		Me._txtxcoordinate_0.AcceptsReturn = true
		Me._txtxcoordinate_0.BackColor = System.Drawing.Color.White
		Me._txtxcoordinate_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtxcoordinate_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtxcoordinate_0.Location = New System.Drawing.Point(219, 316)
		Me._txtxcoordinate_0.MaxLength = 0
		Me._txtxcoordinate_0.Multiline = true
		Me._txtxcoordinate_0.Name = "_txtxcoordinate_0"
		Me._txtxcoordinate_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtxcoordinate_0.Size = New System.Drawing.Size(57, 19)
		Me._txtxcoordinate_0.TabIndex = 25
		Me._txtxcoordinate_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me._txtxcoordinate_0, "Enter the coordinate from the leftmost support to where the load acts.")
		Me._txtxcoordinate_0.Visible = false
		Me._txtloadvalue_9.AcceptsReturn = true
		Me._txtloadvalue_9.BackColor = System.Drawing.Color.White
		Me._txtloadvalue_9.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtloadvalue_9.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtloadvalue_9.Location = New System.Drawing.Point(723, 292)
		Me._txtloadvalue_9.MaxLength = 0
		Me._txtloadvalue_9.Multiline = true
		Me._txtloadvalue_9.Name = "_txtloadvalue_9"
		Me._txtloadvalue_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtloadvalue_9.Size = New System.Drawing.Size(57, 19)
		Me._txtloadvalue_9.TabIndex = 23
		Me._txtloadvalue_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me._txtloadvalue_9, "Enter the value of point load, either in kN or kN/m for a line load. For a wheel " &
        "load, this value is the load per wheel.")
		Me._txtloadvalue_9.Visible = false
		Me._txtloadvalue_8.AcceptsReturn = true
		Me._txtloadvalue_8.BackColor = System.Drawing.Color.White
		Me._txtloadvalue_8.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtloadvalue_8.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtloadvalue_8.Location = New System.Drawing.Point(667, 292)
		Me._txtloadvalue_8.MaxLength = 0
		Me._txtloadvalue_8.Multiline = true
		Me._txtloadvalue_8.Name = "_txtloadvalue_8"
		Me._txtloadvalue_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtloadvalue_8.Size = New System.Drawing.Size(57, 19)
		Me._txtloadvalue_8.TabIndex = 22
		Me._txtloadvalue_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me._txtloadvalue_8, "Enter the value of point load, either in kN or kN/m for a line load. For a wheel " &
        "load, this value is the load per wheel.")
		Me._txtloadvalue_8.Visible = false
		Me._txtloadvalue_7.AcceptsReturn = true
		Me._txtloadvalue_7.BackColor = System.Drawing.Color.White
		Me._txtloadvalue_7.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtloadvalue_7.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtloadvalue_7.Location = New System.Drawing.Point(611, 292)
		Me._txtloadvalue_7.MaxLength = 0
		Me._txtloadvalue_7.Multiline = true
		Me._txtloadvalue_7.Name = "_txtloadvalue_7"
		Me._txtloadvalue_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtloadvalue_7.Size = New System.Drawing.Size(57, 19)
		Me._txtloadvalue_7.TabIndex = 21
		Me._txtloadvalue_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me._txtloadvalue_7, "Enter the value of point load, either in kN or kN/m for a line load. For a wheel " &
        "load, this value is the load per wheel.")
		Me._txtloadvalue_7.Visible = false
		Me._txtloadvalue_6.AcceptsReturn = true
		Me._txtloadvalue_6.BackColor = System.Drawing.Color.White
		Me._txtloadvalue_6.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtloadvalue_6.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtloadvalue_6.Location = New System.Drawing.Point(555, 292)
		Me._txtloadvalue_6.MaxLength = 0
		Me._txtloadvalue_6.Multiline = true
		Me._txtloadvalue_6.Name = "_txtloadvalue_6"
		Me._txtloadvalue_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtloadvalue_6.Size = New System.Drawing.Size(57, 19)
		Me._txtloadvalue_6.TabIndex = 20
		Me._txtloadvalue_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me._txtloadvalue_6, "Enter the value of point load, either in kN or kN/m for a line load. For a wheel " &
        "load, this value is the load per wheel.")
		Me._txtloadvalue_6.Visible = false
		Me._txtloadvalue_5.AcceptsReturn = true
		Me._txtloadvalue_5.BackColor = System.Drawing.Color.White
		Me._txtloadvalue_5.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtloadvalue_5.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtloadvalue_5.Location = New System.Drawing.Point(499, 292)
		Me._txtloadvalue_5.MaxLength = 0
		Me._txtloadvalue_5.Multiline = true
		Me._txtloadvalue_5.Name = "_txtloadvalue_5"
		Me._txtloadvalue_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtloadvalue_5.Size = New System.Drawing.Size(57, 19)
		Me._txtloadvalue_5.TabIndex = 19
		Me._txtloadvalue_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me._txtloadvalue_5, "Enter the value of point load, either in kN or kN/m for a line load. For a wheel " &
        "load, this value is the load per wheel.")
		Me._txtloadvalue_5.Visible = false
		Me._txtloadvalue_4.AcceptsReturn = true
		Me._txtloadvalue_4.BackColor = System.Drawing.Color.White
		Me._txtloadvalue_4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtloadvalue_4.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtloadvalue_4.Location = New System.Drawing.Point(443, 292)
		Me._txtloadvalue_4.MaxLength = 0
		Me._txtloadvalue_4.Multiline = true
		Me._txtloadvalue_4.Name = "_txtloadvalue_4"
		Me._txtloadvalue_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtloadvalue_4.Size = New System.Drawing.Size(57, 19)
		Me._txtloadvalue_4.TabIndex = 18
		Me._txtloadvalue_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me._txtloadvalue_4, "Enter the value of point load, either in kN or kN/m for a line load. For a wheel " &
        "load, this value is the load per wheel.")
		Me._txtloadvalue_4.Visible = false
		Me._txtloadvalue_3.AcceptsReturn = true
		Me._txtloadvalue_3.BackColor = System.Drawing.Color.White
		Me._txtloadvalue_3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtloadvalue_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtloadvalue_3.Location = New System.Drawing.Point(387, 292)
		Me._txtloadvalue_3.MaxLength = 0
		Me._txtloadvalue_3.Multiline = true
		Me._txtloadvalue_3.Name = "_txtloadvalue_3"
		Me._txtloadvalue_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtloadvalue_3.Size = New System.Drawing.Size(57, 19)
		Me._txtloadvalue_3.TabIndex = 17
		Me._txtloadvalue_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me._txtloadvalue_3, "Enter the value of point load, either in kN or kN/m for a line load. For a wheel " &
        "load, this value is the load per wheel.")
		Me._txtloadvalue_3.Visible = false
		Me._txtloadvalue_2.AcceptsReturn = true
		Me._txtloadvalue_2.BackColor = System.Drawing.Color.White
		Me._txtloadvalue_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtloadvalue_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtloadvalue_2.Location = New System.Drawing.Point(331, 292)
		Me._txtloadvalue_2.MaxLength = 0
		Me._txtloadvalue_2.Multiline = true
		Me._txtloadvalue_2.Name = "_txtloadvalue_2"
		Me._txtloadvalue_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtloadvalue_2.Size = New System.Drawing.Size(57, 19)
		Me._txtloadvalue_2.TabIndex = 16
		Me._txtloadvalue_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me._txtloadvalue_2, "Enter the value of point load, either in kN or kN/m for a line load. For a wheel " &
        "load, this value is the load per wheel.")
		Me._txtloadvalue_2.Visible = false
		Me._txtloadvalue_1.AcceptsReturn = true
		Me._txtloadvalue_1.BackColor = System.Drawing.Color.White
		Me._txtloadvalue_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtloadvalue_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtloadvalue_1.Location = New System.Drawing.Point(275, 292)
		Me._txtloadvalue_1.MaxLength = 0
		Me._txtloadvalue_1.Multiline = true
		Me._txtloadvalue_1.Name = "_txtloadvalue_1"
		Me._txtloadvalue_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtloadvalue_1.Size = New System.Drawing.Size(57, 19)
		Me._txtloadvalue_1.TabIndex = 15
		Me._txtloadvalue_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me._txtloadvalue_1, "Enter the value of point load, either in kN or kN/m for a line load. For a wheel " &
        "load, this value is the load per wheel.")
		Me._txtloadvalue_1.Visible = false
		Me._txtloadvalue_0.AcceptsReturn = true
		Me._txtloadvalue_0.BackColor = System.Drawing.Color.White
		Me._txtloadvalue_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtloadvalue_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtloadvalue_0.Location = New System.Drawing.Point(219, 292)
		Me._txtloadvalue_0.MaxLength = 0
		Me._txtloadvalue_0.Multiline = true
		Me._txtloadvalue_0.Name = "_txtloadvalue_0"
		Me._txtloadvalue_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtloadvalue_0.Size = New System.Drawing.Size(57, 19)
		Me._txtloadvalue_0.TabIndex = 14
		Me._txtloadvalue_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me._txtloadvalue_0, "Enter the value of point load, either in kN or kN/m for a line load. For a wheel " &
        "load, this value is the load per wheel.")
		Me._txtloadvalue_0.Visible = false
		Me.txtnoofload.AcceptsReturn = true
		Me.txtnoofload.BackColor = System.Drawing.Color.White
		Me.txtnoofload.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtnoofload.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		Me.txtnoofload.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtnoofload.Location = New System.Drawing.Point(89, 181)
		Me.txtnoofload.MaxLength = 0
		Me.txtnoofload.Name = "txtnoofload"
		Me.txtnoofload.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtnoofload.Size = New System.Drawing.Size(57, 22)
		Me.txtnoofload.TabIndex = 0
		Me.txtnoofload.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me.txtnoofload, "Enter total number of point, line and moving loads")
		Me.LblWheel.BackColor = System.Drawing.Color.Transparent
		Me.LblWheel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.LblWheel.Cursor = System.Windows.Forms.Cursors.Default
		Me.LblWheel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.LblWheel.Location = New System.Drawing.Point(11, 268)
		Me.LblWheel.Name = "LblWheel"
		Me.LblWheel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LblWheel.Size = New System.Drawing.Size(209, 22)
		Me.LblWheel.TabIndex = 169
		Me.LblWheel.Text = "Is the load a wheel load of a vehicle?"
		Me.ToolTip1.SetToolTip(Me.LblWheel, "If the moving load is a wheel load of a vehicle choose yes, if not choose no.")
		Me.lblLoadType.BackColor = System.Drawing.Color.Transparent
		Me.lblLoadType.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblLoadType.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblLoadType.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblLoadType.Location = New System.Drawing.Point(11, 246)
		Me.lblLoadType.Name = "lblLoadType"
		Me.lblLoadType.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblLoadType.Size = New System.Drawing.Size(209, 22)
		Me.lblLoadType.TabIndex = 154
		Me.lblLoadType.Text = "Load type - Point, line, moving load"
		Me.ToolTip1.SetToolTip(Me.lblLoadType, "Type of load, can be a point load, a line load or a moving load.")
		Me.ibiLoadClassification.BackColor = System.Drawing.Color.Transparent
		Me.ibiLoadClassification.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.ibiLoadClassification.Cursor = System.Windows.Forms.Cursors.Default
		Me.ibiLoadClassification.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ibiLoadClassification.Location = New System.Drawing.Point(11, 340)
		Me.ibiLoadClassification.Name = "ibiLoadClassification"
		Me.ibiLoadClassification.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ibiLoadClassification.Size = New System.Drawing.Size(209, 19)
		Me.ibiLoadClassification.TabIndex = 93
		Me.ibiLoadClassification.Text = "Load classification (Dead or Live)"
		Me.ToolTip1.SetToolTip(Me.ibiLoadClassification, "Shows if the load is a dead load or a live load.")
		Me.ibixcoordinate.BackColor = System.Drawing.Color.Transparent
		Me.ibixcoordinate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.ibixcoordinate.Cursor = System.Windows.Forms.Cursors.Default
		Me.ibixcoordinate.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ibixcoordinate.Location = New System.Drawing.Point(11, 316)
		Me.ibixcoordinate.Name = "ibixcoordinate"
		Me.ibixcoordinate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ibixcoordinate.Size = New System.Drawing.Size(209, 19)
		Me.ibixcoordinate.TabIndex = 13
		Me.ibixcoordinate.Text = "Static load coordinate from LHS (mm)"
		Me.ToolTip1.SetToolTip(Me.ibixcoordinate, "Shows the coordinate from the leftmost support to where the load acts.")
		Me.ibiloadvalue.BackColor = System.Drawing.Color.Transparent
		Me.ibiloadvalue.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.ibiloadvalue.Cursor = System.Windows.Forms.Cursors.Default
		Me.ibiloadvalue.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ibiloadvalue.Location = New System.Drawing.Point(11, 292)
		Me.ibiloadvalue.Name = "ibiloadvalue"
		Me.ibiloadvalue.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ibiloadvalue.Size = New System.Drawing.Size(209, 19)
		Me.ibiloadvalue.TabIndex = 12
		Me.ibiloadvalue.Text = "Load value (kN - point/wheel, kN/m - line)"
		Me.ToolTip1.SetToolTip(Me.ibiloadvalue, "Value of point load, either in kN or kN/m for a line load. For a wheel load, this " &
        "value is the load per wheel.")
		Me.ibinoofload.BackColor = System.Drawing.Color.Transparent
		Me.ibinoofload.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.ibinoofload.Cursor = System.Windows.Forms.Cursors.Default
		Me.ibinoofload.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		Me.ibinoofload.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ibinoofload.Location = New System.Drawing.Point(11, 181)
		Me.ibinoofload.Name = "ibinoofload"
		Me.ibinoofload.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ibinoofload.Size = New System.Drawing.Size(81, 22)
		Me.ibinoofload.TabIndex = 1
		Me.ibinoofload.Text = "No. of Loads"
		Me.ibinoofload.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ToolTip1.SetToolTip(Me.ibinoofload, "Total number of point, line and moving loads")
		Me.ibiloadwidth.BackColor = System.Drawing.Color.Transparent
		Me.ibiloadwidth.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.ibiloadwidth.Cursor = System.Windows.Forms.Cursors.Default
		Me.ibiloadwidth.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ibiloadwidth.Location = New System.Drawing.Point(8, 18)
		Me.ibiloadwidth.Name = "ibiloadwidth"
		Me.ibiloadwidth.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ibiloadwidth.Size = New System.Drawing.Size(201, 19)
		Me.ibiloadwidth.TabIndex = 37
		Me.ibiloadwidth.Text = "Load width along span  (mm)"
		Me.ToolTip1.SetToolTip(Me.ibiloadwidth, "Shows the width of the load, see diagram.")
		Me.ibiloadLength.BackColor = System.Drawing.Color.Transparent
		Me.ibiloadLength.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.ibiloadLength.Cursor = System.Windows.Forms.Cursors.Default
		Me.ibiloadLength.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ibiloadLength.Location = New System.Drawing.Point(8, 42)
		Me.ibiloadLength.Name = "ibiloadLength"
		Me.ibiloadLength.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ibiloadLength.Size = New System.Drawing.Size(201, 19)
		Me.ibiloadLength.TabIndex = 48
		Me.ibiloadLength.Text = "Load length perpend. to span (mm)"
		Me.ToolTip1.SetToolTip(Me.ibiloadLength, "Shows the length of the load across the direction of span.")
		Me._txtloadwidth_0.AcceptsReturn = true
		Me._txtloadwidth_0.BackColor = System.Drawing.Color.White
		Me._txtloadwidth_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtloadwidth_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtloadwidth_0.Location = New System.Drawing.Point(208, 18)
		Me._txtloadwidth_0.MaxLength = 0
		Me._txtloadwidth_0.Multiline = true
		Me._txtloadwidth_0.Name = "_txtloadwidth_0"
		Me._txtloadwidth_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtloadwidth_0.Size = New System.Drawing.Size(57, 19)
		Me._txtloadwidth_0.TabIndex = 45
		Me._txtloadwidth_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me._txtloadwidth_0, "The width of the load along the span direction.")
		Me._txtloadwidth_0.Visible = false
		Me._txtloadwidth_1.AcceptsReturn = true
		Me._txtloadwidth_1.BackColor = System.Drawing.Color.White
		Me._txtloadwidth_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtloadwidth_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtloadwidth_1.Location = New System.Drawing.Point(264, 18)
		Me._txtloadwidth_1.MaxLength = 0
		Me._txtloadwidth_1.Multiline = true
		Me._txtloadwidth_1.Name = "_txtloadwidth_1"
		Me._txtloadwidth_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtloadwidth_1.Size = New System.Drawing.Size(57, 19)
		Me._txtloadwidth_1.TabIndex = 46
		Me._txtloadwidth_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me._txtloadwidth_1, "The width of the load along the span direction.")
		Me._txtloadwidth_1.Visible = false
		Me._txtloadwidth_2.AcceptsReturn = true
		Me._txtloadwidth_2.BackColor = System.Drawing.Color.White
		Me._txtloadwidth_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtloadwidth_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtloadwidth_2.Location = New System.Drawing.Point(320, 18)
		Me._txtloadwidth_2.MaxLength = 0
		Me._txtloadwidth_2.Multiline = true
		Me._txtloadwidth_2.Name = "_txtloadwidth_2"
		Me._txtloadwidth_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtloadwidth_2.Size = New System.Drawing.Size(57, 19)
		Me._txtloadwidth_2.TabIndex = 47
		Me._txtloadwidth_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me._txtloadwidth_2, "The width of the load along the span direction.")
		Me._txtloadwidth_2.Visible = false
		Me._txtloadwidth_3.AcceptsReturn = true
		Me._txtloadwidth_3.BackColor = System.Drawing.Color.White
		Me._txtloadwidth_3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtloadwidth_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtloadwidth_3.Location = New System.Drawing.Point(376, 18)
		Me._txtloadwidth_3.MaxLength = 0
		Me._txtloadwidth_3.Multiline = true
		Me._txtloadwidth_3.Name = "_txtloadwidth_3"
		Me._txtloadwidth_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtloadwidth_3.Size = New System.Drawing.Size(57, 19)
		Me._txtloadwidth_3.TabIndex = 48
		Me._txtloadwidth_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me._txtloadwidth_3, "The width of the load along the span direction.")
		Me._txtloadwidth_3.Visible = false
		Me._txtloadwidth_4.AcceptsReturn = true
		Me._txtloadwidth_4.BackColor = System.Drawing.Color.White
		Me._txtloadwidth_4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtloadwidth_4.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtloadwidth_4.Location = New System.Drawing.Point(432, 18)
		Me._txtloadwidth_4.MaxLength = 0
		Me._txtloadwidth_4.Multiline = true
		Me._txtloadwidth_4.Name = "_txtloadwidth_4"
		Me._txtloadwidth_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtloadwidth_4.Size = New System.Drawing.Size(57, 19)
		Me._txtloadwidth_4.TabIndex = 49
		Me._txtloadwidth_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me._txtloadwidth_4, "The width of the load along the span direction.")
		Me._txtloadwidth_4.Visible = false
		Me._txtloadwidth_5.AcceptsReturn = true
		Me._txtloadwidth_5.BackColor = System.Drawing.Color.White
	End Sub
#End Region
End Class
