Partial Class ReoInput
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()
        '
        '_txtPosReoArea_9
        '
        Me._txtPosReoArea_9.MaxLength = 0
        Me._txtPosReoArea_9.Multiline = True
        Me._txtPosReoArea_9.Name = "_txtPosReoArea_9"
        Me._txtPosReoArea_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosReoArea_9.Size = New System.Drawing.Size(57, 18)
        Me._txtPosReoArea_9.TabIndex = 92
        Me._txtPosReoArea_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosReoArea_9, "Enter the area of additional positive reo in each span in mm2 per metre width. Leave boxes blank if area must be calculated or positive reinforcement is not provided.")
        Me._txtPosReoArea_9.Visible = False
        '
        '_txtPosReoArea_8
        '
        Me._txtPosReoArea_8.AcceptsReturn = True
        Me._txtPosReoArea_8.BackColor = System.Drawing.Color.DimGray
        Me._txtPosReoArea_8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosReoArea_8.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPosReoArea_8.ForeColor = System.Drawing.Color.White
        Me._txtPosReoArea_8.Location = New System.Drawing.Point(584, 504)
        Me._txtPosReoArea_8.MaxLength = 0
        Me._txtPosReoArea_8.Multiline = True
        Me._txtPosReoArea_8.Name = "_txtPosReoArea_8"
        Me._txtPosReoArea_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosReoArea_8.Size = New System.Drawing.Size(57, 18)
        Me._txtPosReoArea_8.TabIndex = 91
        Me._txtPosReoArea_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosReoArea_8, "Enter the area of additional positive reo in each span in mm2 per metre width. Leave boxes blank if area must be calculated or positive reinforcement is not provided.")
        Me._txtPosReoArea_8.Visible = False
        '
        '_txtPosReoArea_7
        '
        Me._txtPosReoArea_7.AcceptsReturn = True
        Me._txtPosReoArea_7.BackColor = System.Drawing.Color.DimGray
        Me._txtPosReoArea_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosReoArea_7.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPosReoArea_7.ForeColor = System.Drawing.Color.White
        Me._txtPosReoArea_7.Location = New System.Drawing.Point(528, 504)
        Me._txtPosReoArea_7.MaxLength = 0
        Me._txtPosReoArea_7.Multiline = True
        Me._txtPosReoArea_7.Name = "_txtPosReoArea_7"
        Me._txtPosReoArea_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosReoArea_7.Size = New System.Drawing.Size(57, 18)
        Me._txtPosReoArea_7.TabIndex = 90
        Me._txtPosReoArea_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosReoArea_7, "Enter the area of additional positive reo in each span in mm2 per metre width. Leave boxes blank if area must be calculated or positive reinforcement is not provided.")
        Me._txtPosReoArea_7.Visible = False
        '
        '_txtPosReoArea_6
        '
        Me._txtPosReoArea_6.AcceptsReturn = True
        Me._txtPosReoArea_6.BackColor = System.Drawing.Color.DimGray
        Me._txtPosReoArea_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosReoArea_6.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPosReoArea_6.ForeColor = System.Drawing.Color.White
        Me._txtPosReoArea_6.Location = New System.Drawing.Point(472, 504)
        Me._txtPosReoArea_6.MaxLength = 0
        Me._txtPosReoArea_6.Multiline = True
        Me._txtPosReoArea_6.Name = "_txtPosReoArea_6"
        Me._txtPosReoArea_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosReoArea_6.Size = New System.Drawing.Size(57, 18)
        Me._txtPosReoArea_6.TabIndex = 89
        Me._txtPosReoArea_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosReoArea_6, "Enter the area of additional positive reo in each span in mm2 per metre width. Leave boxes blank if area must be calculated or positive reinforcement is not provided.")
        Me._txtPosReoArea_6.Visible = False
        '
        '_txtPosReoArea_5
        '
        Me._txtPosReoArea_5.AcceptsReturn = True
        Me._txtPosReoArea_5.BackColor = System.Drawing.Color.DimGray
        Me._txtPosReoArea_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosReoArea_5.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPosReoArea_5.ForeColor = System.Drawing.Color.White
        Me._txtPosReoArea_5.Location = New System.Drawing.Point(416, 504)
        Me._txtPosReoArea_5.MaxLength = 0
        Me._txtPosReoArea_5.Multiline = True
        Me._txtPosReoArea_5.Name = "_txtPosReoArea_5"
        Me._txtPosReoArea_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosReoArea_5.Size = New System.Drawing.Size(57, 18)
        Me._txtPosReoArea_5.TabIndex = 88
        Me._txtPosReoArea_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosReoArea_5, "Enter the area of additional positive reo in each span in mm2 per metre width. Leave boxes blank if area must be calculated or positive reinforcement is not provided.")
        Me._txtPosReoArea_5.Visible = False
        '
        '_txtPosReoArea_4
        '
        Me._txtPosReoArea_4.AcceptsReturn = True
        Me._txtPosReoArea_4.BackColor = System.Drawing.Color.DimGray
        Me._txtPosReoArea_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosReoArea_4.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPosReoArea_4.ForeColor = System.Drawing.Color.White
        Me._txtPosReoArea_4.Location = New System.Drawing.Point(360, 504)
        Me._txtPosReoArea_4.MaxLength = 0
        Me._txtPosReoArea_4.Multiline = True
        Me._txtPosReoArea_4.Name = "_txtPosReoArea_4"
        Me._txtPosReoArea_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosReoArea_4.Size = New System.Drawing.Size(57, 18)
        Me._txtPosReoArea_4.TabIndex = 87
        Me._txtPosReoArea_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosReoArea_4, "Enter the area of additional positive reo in each span in mm2 per metre width. Leave boxes blank if area must be calculated or positive reinforcement is not provided.")
        Me._txtPosReoArea_4.Visible = False
        '
        '_txtPosReoArea_3
        '
        Me._txtPosReoArea_3.AcceptsReturn = True
        Me._txtPosReoArea_3.BackColor = System.Drawing.Color.DimGray
        Me._txtPosReoArea_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosReoArea_3.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPosReoArea_3.ForeColor = System.Drawing.Color.White
        Me._txtPosReoArea_3.Location = New System.Drawing.Point(304, 504)
        Me._txtPosReoArea_3.MaxLength = 0
        Me._txtPosReoArea_3.Multiline = True
        Me._txtPosReoArea_3.Name = "_txtPosReoArea_3"
        Me._txtPosReoArea_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosReoArea_3.Size = New System.Drawing.Size(57, 18)
        Me._txtPosReoArea_3.TabIndex = 86
        Me._txtPosReoArea_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosReoArea_3, "Enter the area of additional positive reo in each span in mm2 per metre width. Leave boxes blank if area must be calculated or positive reinforcement is not provided.")
        Me._txtPosReoArea_3.Visible = False
        '
        '_txtPosReoArea_2
        '
        Me._txtPosReoArea_2.AcceptsReturn = True
        Me._txtPosReoArea_2.BackColor = System.Drawing.Color.DimGray
        Me._txtPosReoArea_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosReoArea_2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPosReoArea_2.ForeColor = System.Drawing.Color.White
        Me._txtPosReoArea_2.Location = New System.Drawing.Point(248, 504)
        Me._txtPosReoArea_2.MaxLength = 0
        Me._txtPosReoArea_2.Multiline = True
        Me._txtPosReoArea_2.Name = "_txtPosReoArea_2"
        Me._txtPosReoArea_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosReoArea_2.Size = New System.Drawing.Size(57, 18)
        Me._txtPosReoArea_2.TabIndex = 85
        Me._txtPosReoArea_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosReoArea_2, "Enter the area of additional positive reo in each span in mm2 per metre width. Leave boxes blank if area must be calculated or positive reinforcement is not provided.")
        Me._txtPosReoArea_2.Visible = False
        '
        '_txtPosReoArea_1
        '
        Me._txtPosReoArea_1.AcceptsReturn = True
        Me._txtPosReoArea_1.BackColor = System.Drawing.Color.DimGray
        Me._txtPosReoArea_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosReoArea_1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPosReoArea_1.ForeColor = System.Drawing.Color.White
        Me._txtPosReoArea_1.Location = New System.Drawing.Point(192, 504)
        Me._txtPosReoArea_1.MaxLength = 0
        Me._txtPosReoArea_1.Multiline = True
        Me._txtPosReoArea_1.Name = "_txtPosReoArea_1"
        Me._txtPosReoArea_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosReoArea_1.Size = New System.Drawing.Size(57, 18)
        Me._txtPosReoArea_1.TabIndex = 10
        Me._txtPosReoArea_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosReoArea_1, "Enter the area of additional positive reo in each span in mm2 per metre width. Leave boxes blank if area must be calculated or positive reinforcement is not provided.")
        Me._txtPosReoArea_1.Visible = False
        '
        '_txtFERStrength_10
        '
        Me._txtFERStrength_10.AcceptsReturn = True
        Me._txtFERStrength_10.BackColor = System.Drawing.Color.White
        Me._txtFERStrength_10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtFERStrength_10.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtFERStrength_10.ForeColor = System.Drawing.Color.Black
        Me._txtFERStrength_10.Location = New System.Drawing.Point(696, 438)
        Me._txtFERStrength_10.MaxLength = 0
        Me._txtFERStrength_10.Multiline = True
        Me._txtFERStrength_10.Name = "_txtFERStrength_10"
        Me._txtFERStrength_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtFERStrength_10.Size = New System.Drawing.Size(57, 18)
        Me._txtFERStrength_10.TabIndex = 84
        Me._txtFERStrength_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtFERStrength_10, "Enter the yield strength of the reinforcement, e.g. 400MPa for bars, 450MPa for mesh.")
        Me._txtFERStrength_10.Visible = False
        '
        '_txtFERStrength_9
        '
        Me._txtFERStrength_9.AcceptsReturn = True
        Me._txtFERStrength_9.BackColor = System.Drawing.Color.White
        Me._txtFERStrength_9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtFERStrength_9.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtFERStrength_9.ForeColor = System.Drawing.Color.Black
        Me._txtFERStrength_9.Location = New System.Drawing.Point(640, 438)
        Me._txtFERStrength_9.MaxLength = 0
        Me._txtFERStrength_9.Multiline = True
        Me._txtFERStrength_9.Name = "_txtFERStrength_9"
        Me._txtFERStrength_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtFERStrength_9.Size = New System.Drawing.Size(57, 18)
        Me._txtFERStrength_9.TabIndex = 83
        Me._txtFERStrength_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtFERStrength_9, "Enter the yield strength of the reinforcement, e.g. 400MPa for bars, 450MPa for mesh.")
        Me._txtFERStrength_9.Visible = False
        '
        '_txtFERStrength_8
        '
        Me._txtFERStrength_8.AcceptsReturn = True
        Me._txtFERStrength_8.BackColor = System.Drawing.Color.White
        Me._txtFERStrength_8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtFERStrength_8.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtFERStrength_8.ForeColor = System.Drawing.Color.Black
        Me._txtFERStrength_8.Location = New System.Drawing.Point(584, 438)
        Me._txtFERStrength_8.MaxLength = 0
        Me._txtFERStrength_8.Multiline = True
        Me._txtFERStrength_8.Name = "_txtFERStrength_8"
        Me._txtFERStrength_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtFERStrength_8.Size = New System.Drawing.Size(57, 18)
        Me._txtFERStrength_8.TabIndex = 82
        Me._txtFERStrength_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtFERStrength_8, "Enter the yield strength of the reinforcement, e.g. 400MPa for bars, 450MPa for mesh.")
        Me._txtFERStrength_8.Visible = False
        '
        '_txtFERStrength_7
        '
        Me._txtFERStrength_7.AcceptsReturn = True
        Me._txtFERStrength_7.BackColor = System.Drawing.Color.White
        Me._txtFERStrength_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtFERStrength_7.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtFERStrength_7.ForeColor = System.Drawing.Color.Black
        Me._txtFERStrength_7.Location = New System.Drawing.Point(528, 438)
        Me._txtFERStrength_7.MaxLength = 0
        Me._txtFERStrength_7.Multiline = True
        Me._txtFERStrength_7.Name = "_txtFERStrength_7"
        Me._txtFERStrength_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtFERStrength_7.Size = New System.Drawing.Size(57, 18)
        Me._txtFERStrength_7.TabIndex = 81
        Me._txtFERStrength_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtFERStrength_7, "Enter the yield strength of the reinforcement, e.g. 400MPa for bars, 450MPa for mesh.")
        Me._txtFERStrength_7.Visible = False
        '
        '_txtFERStrength_6
        '
        Me._txtFERStrength_6.AcceptsReturn = True
        Me._txtFERStrength_6.BackColor = System.Drawing.Color.White
        Me._txtFERStrength_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtFERStrength_6.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtFERStrength_6.ForeColor = System.Drawing.Color.Black
        Me._txtFERStrength_6.Location = New System.Drawing.Point(472, 438)
        Me._txtFERStrength_6.MaxLength = 0
        Me._txtFERStrength_6.Multiline = True
        Me._txtFERStrength_6.Name = "_txtFERStrength_6"
        Me._txtFERStrength_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtFERStrength_6.Size = New System.Drawing.Size(57, 18)
        Me._txtFERStrength_6.TabIndex = 80
        Me._txtFERStrength_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtFERStrength_6, "Enter the yield strength of the reinforcement, e.g. 400MPa for bars, 450MPa for mesh.")
        Me._txtFERStrength_6.Visible = False
        '
        '_txtFERStrength_5
        '
        Me._txtFERStrength_5.AcceptsReturn = True
        Me._txtFERStrength_5.BackColor = System.Drawing.Color.White
        Me._txtFERStrength_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtFERStrength_5.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtFERStrength_5.ForeColor = System.Drawing.Color.Black
        Me._txtFERStrength_5.Location = New System.Drawing.Point(416, 438)
        Me._txtFERStrength_5.MaxLength = 0
        Me._txtFERStrength_5.Multiline = True
        Me._txtFERStrength_5.Name = "_txtFERStrength_5"
        Me._txtFERStrength_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtFERStrength_5.Size = New System.Drawing.Size(57, 18)
        Me._txtFERStrength_5.TabIndex = 79
        Me._txtFERStrength_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtFERStrength_5, "Enter the yield strength of the reinforcement, e.g. 400MPa for bars, 450MPa for mesh.")
        Me._txtFERStrength_5.Visible = False
        '
        '_txtFERStrength_4
        '
        Me._txtFERStrength_4.AcceptsReturn = True
        Me._txtFERStrength_4.BackColor = System.Drawing.Color.White
        Me._txtFERStrength_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtFERStrength_4.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtFERStrength_4.ForeColor = System.Drawing.Color.Black
        Me._txtFERStrength_4.Location = New System.Drawing.Point(360, 438)
        Me._txtFERStrength_4.MaxLength = 0
        Me._txtFERStrength_4.Multiline = True
        Me._txtFERStrength_4.Name = "_txtFERStrength_4"
        Me._txtFERStrength_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtFERStrength_4.Size = New System.Drawing.Size(57, 18)
        Me._txtFERStrength_4.TabIndex = 78
        Me._txtFERStrength_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtFERStrength_4, "Enter the yield strength of the reinforcement, e.g. 400MPa for bars, 450MPa for mesh.")
        Me._txtFERStrength_4.Visible = False
        '
        '_txtFERStrength_3
        '
        Me._txtFERStrength_3.AcceptsReturn = True
        Me._txtFERStrength_3.BackColor = System.Drawing.Color.White
        Me._txtFERStrength_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtFERStrength_3.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtFERStrength_3.ForeColor = System.Drawing.Color.Black
        Me._txtFERStrength_3.Location = New System.Drawing.Point(304, 438)
        Me._txtFERStrength_3.MaxLength = 0
        Me._txtFERStrength_3.Multiline = True
        Me._txtFERStrength_3.Name = "_txtFERStrength_3"
        Me._txtFERStrength_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtFERStrength_3.Size = New System.Drawing.Size(57, 18)
        Me._txtFERStrength_3.TabIndex = 77
        Me._txtFERStrength_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtFERStrength_3, "Enter the yield strength of the reinforcement, e.g. 400MPa for bars, 450MPa for mesh.")
        Me._txtFERStrength_3.Visible = False
        '
        '_txtFERStrength_2
        '
        Me._txtFERStrength_2.AcceptsReturn = True
        Me._txtFERStrength_2.BackColor = System.Drawing.Color.White
        Me._txtFERStrength_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtFERStrength_2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtFERStrength_2.ForeColor = System.Drawing.Color.Black
        Me._txtFERStrength_2.Location = New System.Drawing.Point(248, 438)
        Me._txtFERStrength_2.MaxLength = 0
        Me._txtFERStrength_2.Multiline = True
        Me._txtFERStrength_2.Name = "_txtFERStrength_2"
        Me._txtFERStrength_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtFERStrength_2.Size = New System.Drawing.Size(57, 18)
        Me._txtFERStrength_2.TabIndex = 76
        Me._txtFERStrength_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtFERStrength_2, "Enter the yield strength of the reinforcement, e.g. 400MPa for bars, 450MPa for mesh.")
        Me._txtFERStrength_2.Visible = False
        '
        '_txtFERStrength_1
        '
        Me._txtFERStrength_1.AcceptsReturn = True
        Me._txtFERStrength_1.BackColor = System.Drawing.Color.White
        Me._txtFERStrength_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtFERStrength_1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtFERStrength_1.ForeColor = System.Drawing.Color.Black
        Me._txtFERStrength_1.Location = New System.Drawing.Point(192, 438)
        Me._txtFERStrength_1.MaxLength = 0
        Me._txtFERStrength_1.Multiline = True
        Me._txtFERStrength_1.Name = "_txtFERStrength_1"
        Me._txtFERStrength_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtFERStrength_1.Size = New System.Drawing.Size(57, 18)
        Me._txtFERStrength_1.TabIndex = 9
        Me._txtFERStrength_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtFERStrength_1, "Enter the yield strength of the reinforcement, e.g. 400MPa for bars, 450MPa for mesh.")
        Me._txtFERStrength_1.Visible = False
        '
        '_txtFERArea_10
        '
        Me._txtFERArea_10.AcceptsReturn = True
        Me._txtFERArea_10.BackColor = System.Drawing.Color.DimGray
        Me._txtFERArea_10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtFERArea_10.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtFERArea_10.ForeColor = System.Drawing.Color.White
        Me._txtFERArea_10.Location = New System.Drawing.Point(696, 420)
        Me._txtFERArea_10.MaxLength = 0
        Me._txtFERArea_10.Multiline = True
        Me._txtFERArea_10.Name = "_txtFERArea_10"
        Me._txtFERArea_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtFERArea_10.Size = New System.Drawing.Size(57, 18)
        Me._txtFERArea_10.TabIndex = 75
        Me._txtFERArea_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtFERArea_10, "Enter the area of positive fire reinforcement in each span in mm2 per metre width. Leave boxes blank if area must be calculated and is not being checked.")
        Me._txtFERArea_10.Visible = False
        '
        '_txtFERArea_9
        '
        Me._txtFERArea_9.AcceptsReturn = True
        Me._txtFERArea_9.BackColor = System.Drawing.Color.DimGray
        Me._txtFERArea_9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtFERArea_9.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtFERArea_9.ForeColor = System.Drawing.Color.White
        Me._txtFERArea_9.Location = New System.Drawing.Point(640, 420)
        Me._txtFERArea_9.MaxLength = 0
        Me._txtFERArea_9.Multiline = True
        Me._txtFERArea_9.Name = "_txtFERArea_9"
        Me._txtFERArea_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtFERArea_9.Size = New System.Drawing.Size(57, 18)
        Me._txtFERArea_9.TabIndex = 74
        Me._txtFERArea_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtFERArea_9, "Enter the area of positive fire reinforcement in each span in mm2 per metre width. Leave boxes blank if area must be calculated and is not being checked.")
        Me._txtFERArea_9.Visible = False
        '
        '_txtFERArea_8
        '
        Me._txtFERArea_8.AcceptsReturn = True
        Me._txtFERArea_8.BackColor = System.Drawing.Color.DimGray
        Me._txtFERArea_8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtFERArea_8.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtFERArea_8.ForeColor = System.Drawing.Color.White
        Me._txtFERArea_8.Location = New System.Drawing.Point(584, 420)
        Me._txtFERArea_8.MaxLength = 0
        Me._txtFERArea_8.Multiline = True
        Me._txtFERArea_8.Name = "_txtFERArea_8"
        Me._txtFERArea_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtFERArea_8.Size = New System.Drawing.Size(57, 18)
        Me._txtFERArea_8.TabIndex = 73
        Me._txtFERArea_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtFERArea_8, "Enter the area of positive fire reinforcement in each span in mm2 per metre width. Leave boxes blank if area must be calculated and is not being checked.")
        Me._txtFERArea_8.Visible = False
        '
        '_txtFERArea_7
        '
        Me._txtFERArea_7.AcceptsReturn = True
        Me._txtFERArea_7.BackColor = System.Drawing.Color.DimGray
        Me._txtFERArea_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtFERArea_7.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtFERArea_7.ForeColor = System.Drawing.Color.White
        Me._txtFERArea_7.Location = New System.Drawing.Point(528, 420)
        Me._txtFERArea_7.MaxLength = 0
        Me._txtFERArea_7.Multiline = True
        Me._txtFERArea_7.Name = "_txtFERArea_7"
        Me._txtFERArea_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtFERArea_7.Size = New System.Drawing.Size(57, 18)
        Me._txtFERArea_7.TabIndex = 72
        Me._txtFERArea_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtFERArea_7, "Enter the area of positive fire reinforcement in each span in mm2 per metre width. Leave boxes blank if area must be calculated and is not being checked.")
        Me._txtFERArea_7.Visible = False
        '
        '_txtFERArea_6
        '
        Me._txtFERArea_6.AcceptsReturn = True
        Me._txtFERArea_6.BackColor = System.Drawing.Color.DimGray
        Me._txtFERArea_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtFERArea_6.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtFERArea_6.ForeColor = System.Drawing.Color.White
        Me._txtFERArea_6.Location = New System.Drawing.Point(472, 420)
        Me._txtFERArea_6.MaxLength = 0
        Me._txtFERArea_6.Multiline = True
        Me._txtFERArea_6.Name = "_txtFERArea_6"
        Me._txtFERArea_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtFERArea_6.Size = New System.Drawing.Size(57, 18)
        Me._txtFERArea_6.TabIndex = 71
        Me._txtFERArea_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtFERArea_6, "Enter the area of positive fire reinforcement in each span in mm2 per metre width. Leave boxes blank if area must be calculated and is not being checked.")
        Me._txtFERArea_6.Visible = False
        '
        '_txtFERArea_5
        '
        Me._txtFERArea_5.AcceptsReturn = True
        Me._txtFERArea_5.BackColor = System.Drawing.Color.DimGray
        Me._txtFERArea_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtFERArea_5.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtFERArea_5.ForeColor = System.Drawing.Color.White
        Me._txtFERArea_5.Location = New System.Drawing.Point(416, 420)
        Me._txtFERArea_5.MaxLength = 0
        Me._txtFERArea_5.Multiline = True
        Me._txtFERArea_5.Name = "_txtFERArea_5"
        Me._txtFERArea_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtFERArea_5.Size = New System.Drawing.Size(57, 18)
        Me._txtFERArea_5.TabIndex = 70
        Me._txtFERArea_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtFERArea_5, "Enter the area of positive fire reinforcement in each span in mm2 per metre width. Leave boxes blank if area must be calculated and is not being checked.")
        Me._txtFERArea_5.Visible = False
        '
        '_txtFERArea_4
        '
        Me._txtFERArea_4.AcceptsReturn = True
        Me._txtFERArea_4.BackColor = System.Drawing.Color.DimGray
        Me._txtFERArea_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtFERArea_4.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtFERArea_4.ForeColor = System.Drawing.Color.White
        Me._txtFERArea_4.Location = New System.Drawing.Point(360, 420)
        Me._txtFERArea_4.MaxLength = 0
        Me._txtFERArea_4.Multiline = True
        Me._txtFERArea_4.Name = "_txtFERArea_4"
        Me._txtFERArea_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtFERArea_4.Size = New System.Drawing.Size(57, 18)
        Me._txtFERArea_4.TabIndex = 69
        Me._txtFERArea_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtFERArea_4, "Enter the area of positive fire reinforcement in each span in mm2 per metre width. Leave boxes blank if area must be calculated and is not being checked.")
        Me._txtFERArea_4.Visible = False
        '
        '_txtFERArea_3
        '
        Me._txtFERArea_3.AcceptsReturn = True
        Me._txtFERArea_3.BackColor = System.Drawing.Color.DimGray
        Me._txtFERArea_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtFERArea_3.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtFERArea_3.ForeColor = System.Drawing.Color.White
        Me._txtFERArea_3.Location = New System.Drawing.Point(304, 420)
        Me._txtFERArea_3.MaxLength = 0
        Me._txtFERArea_3.Multiline = True
        Me._txtFERArea_3.Name = "_txtFERArea_3"
        Me._txtFERArea_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtFERArea_3.Size = New System.Drawing.Size(57, 18)
        Me._txtFERArea_3.TabIndex = 68
        Me._txtFERArea_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtFERArea_3, "Enter the area of positive fire reinforcement in each span in mm2 per metre width. Leave boxes blank if area must be calculated and is not being checked.")
        Me._txtFERArea_3.Visible = False
        '
        '_txtFERArea_2
        '
        Me._txtFERArea_2.AcceptsReturn = True
        Me._txtFERArea_2.BackColor = System.Drawing.Color.DimGray
        Me._txtFERArea_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtFERArea_2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtFERArea_2.ForeColor = System.Drawing.Color.White
        Me._txtFERArea_2.Location = New System.Drawing.Point(248, 420)
        Me._txtFERArea_2.MaxLength = 0
        Me._txtFERArea_2.Multiline = True
        Me._txtFERArea_2.Name = "_txtFERArea_2"
        Me._txtFERArea_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtFERArea_2.Size = New System.Drawing.Size(57, 18)
        Me._txtFERArea_2.TabIndex = 67
        Me._txtFERArea_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtFERArea_2, "Enter the area of positive fire reinforcement in each span in mm2 per metre width. Leave boxes blank if area must be calculated and is not being checked.")
        Me._txtFERArea_2.Visible = False
        '
        '_txtFERArea_1
        '
        Me._txtFERArea_1.AcceptsReturn = True
        Me._txtFERArea_1.BackColor = System.Drawing.Color.DimGray
        Me._txtFERArea_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtFERArea_1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtFERArea_1.ForeColor = System.Drawing.Color.White
        Me._txtFERArea_1.Location = New System.Drawing.Point(192, 420)
        Me._txtFERArea_1.MaxLength = 0
        Me._txtFERArea_1.Multiline = True
        Me._txtFERArea_1.Name = "_txtFERArea_1"
        Me._txtFERArea_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtFERArea_1.Size = New System.Drawing.Size(57, 18)
        Me._txtFERArea_1.TabIndex = 8
        Me._txtFERArea_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtFERArea_1, "Enter the area of positive fire reinforcement in each span in mm2 per metre width. Leave boxes blank if area must be calculated and is not being checked.")
        Me._txtFERArea_1.Visible = False
        '
        '_txtNegReoEffRHS_10
        '
        Me._txtNegReoEffRHS_10.AcceptsReturn = True
        Me._txtNegReoEffRHS_10.BackColor = System.Drawing.Color.DimGray
        Me._txtNegReoEffRHS_10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtNegReoEffRHS_10.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtNegReoEffRHS_10.ForeColor = System.Drawing.Color.White
        Me._txtNegReoEffRHS_10.Location = New System.Drawing.Point(673, 268)
        Me._txtNegReoEffRHS_10.MaxLength = 0
        Me._txtNegReoEffRHS_10.Multiline = True
        Me._txtNegReoEffRHS_10.Name = "_txtNegReoEffRHS_10"
        Me._txtNegReoEffRHS_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtNegReoEffRHS_10.Size = New System.Drawing.Size(57, 18)
        Me._txtNegReoEffRHS_10.TabIndex = 66
        Me._txtNegReoEffRHS_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtNegReoEffRHS_10, "Must be entered if reinforcement curtailed at known points. Distance would be up to end of reinforcement less allowance for anchorage length.")
        Me._txtNegReoEffRHS_10.Visible = False
        '
        '_txtNegReoEffRHS_9
        '
        Me._txtNegReoEffRHS_9.AcceptsReturn = True
        Me._txtNegReoEffRHS_9.BackColor = System.Drawing.Color.DimGray
        Me._txtNegReoEffRHS_9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtNegReoEffRHS_9.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtNegReoEffRHS_9.ForeColor = System.Drawing.Color.White
        Me._txtNegReoEffRHS_9.Location = New System.Drawing.Point(617, 268)
        Me._txtNegReoEffRHS_9.MaxLength = 0
        Me._txtNegReoEffRHS_9.Multiline = True
        Me._txtNegReoEffRHS_9.Name = "_txtNegReoEffRHS_9"
        Me._txtNegReoEffRHS_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtNegReoEffRHS_9.Size = New System.Drawing.Size(57, 18)
        Me._txtNegReoEffRHS_9.TabIndex = 65
        Me._txtNegReoEffRHS_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtNegReoEffRHS_9, "Must be entered if reinforcement curtailed at known points. Distance would be up to end of reinforcement less allowance for anchorage length.")
        Me._txtNegReoEffRHS_9.Visible = False
        '
        '_txtNegReoEffRHS_8
        '
        Me._txtNegReoEffRHS_8.AcceptsReturn = True
        Me._txtNegReoEffRHS_8.BackColor = System.Drawing.Color.DimGray
        Me._txtNegReoEffRHS_8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtNegReoEffRHS_8.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtNegReoEffRHS_8.ForeColor = System.Drawing.Color.White
        Me._txtNegReoEffRHS_8.Location = New System.Drawing.Point(560, 268)
        Me._txtNegReoEffRHS_8.MaxLength = 0
        Me._txtNegReoEffRHS_8.Multiline = True
        Me._txtNegReoEffRHS_8.Name = "_txtNegReoEffRHS_8"
        Me._txtNegReoEffRHS_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtNegReoEffRHS_8.Size = New System.Drawing.Size(57, 18)
        Me._txtNegReoEffRHS_8.TabIndex = 64
        Me._txtNegReoEffRHS_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtNegReoEffRHS_8, "Must be entered if reinforcement curtailed at known points. Distance would be up to end of reinforcement less allowance for anchorage length.")
        Me._txtNegReoEffRHS_8.Visible = False
        '
        '_txtNegReoEffRHS_7
        '
        Me._txtNegReoEffRHS_7.AcceptsReturn = True
        Me._txtNegReoEffRHS_7.BackColor = System.Drawing.Color.DimGray
        Me._txtNegReoEffRHS_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtNegReoEffRHS_7.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtNegReoEffRHS_7.ForeColor = System.Drawing.Color.White
        Me._txtNegReoEffRHS_7.Location = New System.Drawing.Point(504, 268)
        Me._txtNegReoEffRHS_7.MaxLength = 0
        Me._txtNegReoEffRHS_7.Multiline = True
        Me._txtNegReoEffRHS_7.Name = "_txtNegReoEffRHS_7"
        Me._txtNegReoEffRHS_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtNegReoEffRHS_7.Size = New System.Drawing.Size(57, 18)
        Me._txtNegReoEffRHS_7.TabIndex = 63
        Me._txtNegReoEffRHS_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtNegReoEffRHS_7, "Must be entered if reinforcement curtailed at known points. Distance would be up to end of reinforcement less allowance for anchorage length.")
        Me._txtNegReoEffRHS_7.Visible = False
        '
        '_txtNegReoEffRHS_6
        '
        Me._txtNegReoEffRHS_6.AcceptsReturn = True
        Me._txtNegReoEffRHS_6.BackColor = System.Drawing.Color.DimGray
        Me._txtNegReoEffRHS_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtNegReoEffRHS_6.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtNegReoEffRHS_6.ForeColor = System.Drawing.Color.White
        Me._txtNegReoEffRHS_6.Location = New System.Drawing.Point(448, 268)
        Me._txtNegReoEffRHS_6.MaxLength = 0
        Me._txtNegReoEffRHS_6.Multiline = True
        Me._txtNegReoEffRHS_6.Name = "_txtNegReoEffRHS_6"
        Me._txtNegReoEffRHS_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtNegReoEffRHS_6.Size = New System.Drawing.Size(57, 18)
        Me._txtNegReoEffRHS_6.TabIndex = 62
        Me._txtNegReoEffRHS_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtNegReoEffRHS_6, "Must be entered if reinforcement curtailed at known points. Distance would be up to end of reinforcement less allowance for anchorage length.")
        Me._txtNegReoEffRHS_6.Visible = False
        '
        '_txtNegReoEffRHS_5
        '
        Me._txtNegReoEffRHS_5.AcceptsReturn = True
        Me._txtNegReoEffRHS_5.BackColor = System.Drawing.Color.DimGray
        Me._txtNegReoEffRHS_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtNegReoEffRHS_5.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtNegReoEffRHS_5.ForeColor = System.Drawing.Color.White
        Me._txtNegReoEffRHS_5.Location = New System.Drawing.Point(392, 268)
        Me._txtNegReoEffRHS_5.MaxLength = 0
        Me._txtNegReoEffRHS_5.Multiline = True
        Me._txtNegReoEffRHS_5.Name = "_txtNegReoEffRHS_5"
        Me._txtNegReoEffRHS_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtNegReoEffRHS_5.Size = New System.Drawing.Size(57, 18)
        Me._txtNegReoEffRHS_5.TabIndex = 61
        Me._txtNegReoEffRHS_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtNegReoEffRHS_5, "Must be entered if reinforcement curtailed at known points. Distance would be up to end of reinforcement less allowance for anchorage length.")
        Me._txtNegReoEffRHS_5.Visible = False
        '
        '_txtNegReoEffRHS_4
        '
        Me._txtNegReoEffRHS_4.AcceptsReturn = True
        Me._txtNegReoEffRHS_4.BackColor = System.Drawing.Color.DimGray
        Me._txtNegReoEffRHS_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtNegReoEffRHS_4.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtNegReoEffRHS_4.ForeColor = System.Drawing.Color.White
        Me._txtNegReoEffRHS_4.Location = New System.Drawing.Point(336, 268)
        Me._txtNegReoEffRHS_4.MaxLength = 0
        Me._txtNegReoEffRHS_4.Multiline = True
        Me._txtNegReoEffRHS_4.Name = "_txtNegReoEffRHS_4"
        Me._txtNegReoEffRHS_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtNegReoEffRHS_4.Size = New System.Drawing.Size(57, 18)
        Me._txtNegReoEffRHS_4.TabIndex = 60
        Me._txtNegReoEffRHS_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtNegReoEffRHS_4, "Must be entered if reinforcement curtailed at known points. Distance would be up to end of reinforcement less allowance for anchorage length.")
        Me._txtNegReoEffRHS_4.Visible = False
        '
        '_txtNegReoEffRHS_3
        '
        Me._txtNegReoEffRHS_3.AcceptsReturn = True
        Me._txtNegReoEffRHS_3.BackColor = System.Drawing.Color.DimGray
        Me._txtNegReoEffRHS_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtNegReoEffRHS_3.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtNegReoEffRHS_3.ForeColor = System.Drawing.Color.White
        Me._txtNegReoEffRHS_3.Location = New System.Drawing.Point(280, 268)
        Me._txtNegReoEffRHS_3.MaxLength = 0
        Me._txtNegReoEffRHS_3.Multiline = True
        Me._txtNegReoEffRHS_3.Name = "_txtNegReoEffRHS_3"
        Me._txtNegReoEffRHS_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtNegReoEffRHS_3.Size = New System.Drawing.Size(57, 18)
        Me._txtNegReoEffRHS_3.TabIndex = 59
        Me._txtNegReoEffRHS_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtNegReoEffRHS_3, "Must be entered if reinforcement curtailed at known points. Distance would be up to end of reinforcement less allowance for anchorage length.")
        Me._txtNegReoEffRHS_3.Visible = False
        '
        '_txtNegReoEffRHS_2
        '
        Me._txtNegReoEffRHS_2.AcceptsReturn = True
        Me._txtNegReoEffRHS_2.BackColor = System.Drawing.Color.DimGray
        Me._txtNegReoEffRHS_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtNegReoEffRHS_2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtNegReoEffRHS_2.ForeColor = System.Drawing.Color.White
        Me._txtNegReoEffRHS_2.Location = New System.Drawing.Point(224, 268)
        Me._txtNegReoEffRHS_2.MaxLength = 0
        Me._txtNegReoEffRHS_2.Multiline = True
        Me._txtNegReoEffRHS_2.Name = "_txtNegReoEffRHS_2"
        Me._txtNegReoEffRHS_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtNegReoEffRHS_2.Size = New System.Drawing.Size(57, 18)
        Me._txtNegReoEffRHS_2.TabIndex = 7
        Me._txtNegReoEffRHS_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtNegReoEffRHS_2, "Must be entered if reinforcement curtailed at known points. Distance would be up to end of reinforcement less allowance for anchorage length.")
        Me._txtNegReoEffRHS_2.Visible = False
        '
        '_txtNegReoStrength_10
        '
        Me._txtNegReoStrength_10.AcceptsReturn = True
        Me._txtNegReoStrength_10.BackColor = System.Drawing.Color.White
        Me._txtNegReoStrength_10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtNegReoStrength_10.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtNegReoStrength_10.ForeColor = System.Drawing.Color.Black
        Me._txtNegReoStrength_10.Location = New System.Drawing.Point(672, 183)
        Me._txtNegReoStrength_10.MaxLength = 0
        Me._txtNegReoStrength_10.Multiline = True
        Me._txtNegReoStrength_10.Name = "_txtNegReoStrength_10"
        Me._txtNegReoStrength_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtNegReoStrength_10.Size = New System.Drawing.Size(57, 18)
        Me._txtNegReoStrength_10.TabIndex = 34
        Me._txtNegReoStrength_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtNegReoStrength_10, "Enter the yield strength of the reinforcement, e.g. 400MPa or 450MPa or 500MPa.")
        Me._txtNegReoStrength_10.Visible = False
        '
        '_txtNegReoStrength_9
        '
        Me._txtNegReoStrength_9.AcceptsReturn = True
        Me._txtNegReoStrength_9.BackColor = System.Drawing.Color.White
        Me._txtNegReoStrength_9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtNegReoStrength_9.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtNegReoStrength_9.ForeColor = System.Drawing.Color.Black
        Me._txtNegReoStrength_9.Location = New System.Drawing.Point(616, 183)
        Me._txtNegReoStrength_9.MaxLength = 0
        Me._txtNegReoStrength_9.Multiline = True
        Me._txtNegReoStrength_9.Name = "_txtNegReoStrength_9"
        Me._txtNegReoStrength_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtNegReoStrength_9.Size = New System.Drawing.Size(57, 18)
        Me._txtNegReoStrength_9.TabIndex = 33
        Me._txtNegReoStrength_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtNegReoStrength_9, "Enter the yield strength of the reinforcement, e.g. 400MPa or 450MPa or 500MPa.")
        Me._txtNegReoStrength_9.Visible = False
        '
        '_txtNegReoStrength_8
        '
        Me._txtNegReoStrength_8.AcceptsReturn = True
        Me._txtNegReoStrength_8.BackColor = System.Drawing.Color.White
        Me._txtNegReoStrength_8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtNegReoStrength_8.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtNegReoStrength_8.ForeColor = System.Drawing.Color.Black
        Me._txtNegReoStrength_8.Location = New System.Drawing.Point(560, 183)
        Me._txtNegReoStrength_8.MaxLength = 0
        Me._txtNegReoStrength_8.Multiline = True
        Me._txtNegReoStrength_8.Name = "_txtNegReoStrength_8"
        Me._txtNegReoStrength_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtNegReoStrength_8.Size = New System.Drawing.Size(57, 18)
        Me._txtNegReoStrength_8.TabIndex = 32
        Me._txtNegReoStrength_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtNegReoStrength_8, "Enter the yield strength of the reinforcement, e.g. 400MPa or 450MPa or 500MPa.")
        Me._txtNegReoStrength_8.Visible = False
        '
        '_txtNegReoStrength_7
        '
        Me._txtNegReoStrength_7.AcceptsReturn = True
        Me._txtNegReoStrength_7.BackColor = System.Drawing.Color.White
        Me._txtNegReoStrength_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtNegReoStrength_7.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtNegReoStrength_7.ForeColor = System.Drawing.Color.Black
        Me._txtNegReoStrength_7.Location = New System.Drawing.Point(504, 183)
        Me._txtNegReoStrength_7.MaxLength = 0
        Me._txtNegReoStrength_7.Multiline = True
        Me._txtNegReoStrength_7.Name = "_txtNegReoStrength_7"
        Me._txtNegReoStrength_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtNegReoStrength_7.Size = New System.Drawing.Size(57, 18)
        Me._txtNegReoStrength_7.TabIndex = 31
        Me._txtNegReoStrength_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtNegReoStrength_7, "Enter the yield strength of the reinforcement, e.g. 400MPa or 450MPa or 500MPa.")
        Me._txtNegReoStrength_7.Visible = False
        '
        '_txtNegReoStrength_6
        '
        Me._txtNegReoStrength_6.AcceptsReturn = True
        Me._txtNegReoStrength_6.BackColor = System.Drawing.Color.White
        Me._txtNegReoStrength_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtNegReoStrength_6.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtNegReoStrength_6.ForeColor = System.Drawing.Color.Black
        Me._txtNegReoStrength_6.Location = New System.Drawing.Point(448, 183)
        Me._txtNegReoStrength_6.MaxLength = 0
        Me._txtNegReoStrength_6.Multiline = True
        Me._txtNegReoStrength_6.Name = "_txtNegReoStrength_6"
        Me._txtNegReoStrength_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtNegReoStrength_6.Size = New System.Drawing.Size(57, 18)
        Me._txtNegReoStrength_6.TabIndex = 30
        Me._txtNegReoStrength_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtNegReoStrength_6, "Enter the yield strength of the reinforcement, e.g. 400MPa or 450MPa or 500MPa.")
        Me._txtNegReoStrength_6.Visible = False
        '
        '_txtNegReoStrength_5
        '
        Me._txtNegReoStrength_5.AcceptsReturn = True
        Me._txtNegReoStrength_5.BackColor = System.Drawing.Color.White
        Me._txtNegReoStrength_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtNegReoStrength_5.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtNegReoStrength_5.ForeColor = System.Drawing.Color.Black
        Me._txtNegReoStrength_5.Location = New System.Drawing.Point(392, 183)
        Me._txtNegReoStrength_5.MaxLength = 0
        Me._txtNegReoStrength_5.Multiline = True
        Me._txtNegReoStrength_5.Name = "_txtNegReoStrength_5"
        Me._txtNegReoStrength_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtNegReoStrength_5.Size = New System.Drawing.Size(57, 18)
        Me._txtNegReoStrength_5.TabIndex = 29
        Me._txtNegReoStrength_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtNegReoStrength_5, "Enter the yield strength of the reinforcement, e.g. 400MPa or 450MPa or 500MPa.")
        Me._txtNegReoStrength_5.Visible = False
        '
        '_txtNegReoStrength_4
        '
        Me._txtNegReoStrength_4.AcceptsReturn = True
        Me._txtNegReoStrength_4.BackColor = System.Drawing.Color.White
        Me._txtNegReoStrength_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtNegReoStrength_4.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtNegReoStrength_4.ForeColor = System.Drawing.Color.Black
        Me._txtNegReoStrength_4.Location = New System.Drawing.Point(336, 183)
        Me._txtNegReoStrength_4.MaxLength = 0
        Me._txtNegReoStrength_4.Multiline = True
        Me._txtNegReoStrength_4.Name = "_txtNegReoStrength_4"
        Me._txtNegReoStrength_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtNegReoStrength_4.Size = New System.Drawing.Size(57, 18)
        Me._txtNegReoStrength_4.TabIndex = 28
        Me._txtNegReoStrength_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtNegReoStrength_4, "Enter the yield strength of the reinforcement, e.g. 400MPa or 450MPa or 500MPa.")
        Me._txtNegReoStrength_4.Visible = False
        '
        '_txtNegReoStrength_3
        '
        Me._txtNegReoStrength_3.AcceptsReturn = True
        Me._txtNegReoStrength_3.BackColor = System.Drawing.Color.White
        Me._txtNegReoStrength_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtNegReoStrength_3.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtNegReoStrength_3.ForeColor = System.Drawing.Color.Black
        Me._txtNegReoStrength_3.Location = New System.Drawing.Point(280, 183)
        Me._txtNegReoStrength_3.MaxLength = 0
        Me._txtNegReoStrength_3.Multiline = True
        Me._txtNegReoStrength_3.Name = "_txtNegReoStrength_3"
        Me._txtNegReoStrength_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtNegReoStrength_3.Size = New System.Drawing.Size(57, 18)
        Me._txtNegReoStrength_3.TabIndex = 27
        Me._txtNegReoStrength_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtNegReoStrength_3, "Enter the yield strength of the reinforcement, e.g. 400MPa or 450MPa or 500MPa.")
        Me._txtNegReoStrength_3.Visible = False
        '
        '_txtNegReoStrength_2
        '
        Me._txtNegReoStrength_2.AcceptsReturn = True
        Me._txtNegReoStrength_2.BackColor = System.Drawing.Color.White
        Me._txtNegReoStrength_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtNegReoStrength_2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtNegReoStrength_2.ForeColor = System.Drawing.Color.Black
        Me._txtNegReoStrength_2.Location = New System.Drawing.Point(224, 183)
        Me._txtNegReoStrength_2.MaxLength = 0
        Me._txtNegReoStrength_2.Multiline = True
        Me._txtNegReoStrength_2.Name = "_txtNegReoStrength_2"
        Me._txtNegReoStrength_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtNegReoStrength_2.Size = New System.Drawing.Size(57, 18)
        Me._txtNegReoStrength_2.TabIndex = 2
        Me._txtNegReoStrength_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtNegReoStrength_2, "Enter the yield strength of the reinforcement, e.g. 400MPa or 450MPa or 500MPa.")
        Me._txtNegReoStrength_2.Visible = False
        '
        '_txtNegReoArea_10
        '
        Me._txtNegReoArea_10.AcceptsReturn = True
        Me._txtNegReoArea_10.BackColor = System.Drawing.Color.DimGray
        Me._txtNegReoArea_10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtNegReoArea_10.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtNegReoArea_10.ForeColor = System.Drawing.Color.White
        Me._txtNegReoArea_10.Location = New System.Drawing.Point(672, 165)
        Me._txtNegReoArea_10.MaxLength = 0
        Me._txtNegReoArea_10.Multiline = True
        Me._txtNegReoArea_10.Name = "_txtNegReoArea_10"
        Me._txtNegReoArea_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtNegReoArea_10.Size = New System.Drawing.Size(57, 18)
        Me._txtNegReoArea_10.TabIndex = 26
        Me._txtNegReoArea_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtNegReoArea_10, "Enter the area of negative reinforcement at each support in mm2 per metre width. Leave boxes blank if area must be calculated and is not being checked.")
        Me._txtNegReoArea_10.Visible = False
        '
        '_txtNegReoArea_9
        '
        Me._txtNegReoArea_9.AcceptsReturn = True
        Me._txtNegReoArea_9.BackColor = System.Drawing.Color.DimGray
        Me._txtNegReoArea_9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtNegReoArea_9.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtNegReoArea_9.ForeColor = System.Drawing.Color.White
        Me._txtNegReoArea_9.Location = New System.Drawing.Point(616, 165)
        Me._txtNegReoArea_9.MaxLength = 0
        Me._txtNegReoArea_9.Multiline = True
        Me._txtNegReoArea_9.Name = "_txtNegReoArea_9"
        Me._txtNegReoArea_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtNegReoArea_9.Size = New System.Drawing.Size(57, 18)
        Me._txtNegReoArea_9.TabIndex = 25
        Me._txtNegReoArea_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtNegReoArea_9, "Enter the area of negative reinforcement at each support in mm2 per metre width. Leave boxes blank if area must be calculated and is not being checked.")
        Me._txtNegReoArea_9.Visible = False
        '
        '_txtNegReoArea_8
        '
        Me._txtNegReoArea_8.AcceptsReturn = True
        Me._txtNegReoArea_8.BackColor = System.Drawing.Color.DimGray
        Me._txtNegReoArea_8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtNegReoArea_8.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtNegReoArea_8.ForeColor = System.Drawing.Color.White
        Me._txtNegReoArea_8.Location = New System.Drawing.Point(560, 165)
        Me._txtNegReoArea_8.MaxLength = 0
        Me._txtNegReoArea_8.Multiline = True
        Me._txtNegReoArea_8.Name = "_txtNegReoArea_8"
        Me._txtNegReoArea_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtNegReoArea_8.Size = New System.Drawing.Size(57, 18)
    End Sub

End Class
