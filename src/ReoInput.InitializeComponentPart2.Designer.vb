Partial Class ReoInput
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart2()
        Me.ToolTip1.SetToolTip(Me._txtDuctilityClass_8, "Enter either Normal or Low. No redistribution of moment is allowed if Low ductility" &
        " reo is used.")
        Me._txtDuctilityClass_8.Visible = False
        Me._txtDuctilityClass_7.AcceptsReturn = True
        Me._txtDuctilityClass_7.BackColor = System.Drawing.Color.White
        Me._txtDuctilityClass_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtDuctilityClass_7.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtDuctilityClass_7.ForeColor = System.Drawing.Color.Black
        Me._txtDuctilityClass_7.Location = New System.Drawing.Point(504, 201)
        Me._txtDuctilityClass_7.MaxLength = 0
        Me._txtDuctilityClass_7.Multiline = True
        Me._txtDuctilityClass_7.Name = "_txtDuctilityClass_7"
        Me._txtDuctilityClass_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtDuctilityClass_7.Size = New System.Drawing.Size(57, 18)
        Me._txtDuctilityClass_7.TabIndex = 39
        Me._txtDuctilityClass_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtDuctilityClass_7, "Enter either Normal or Low. No redistribution of moment is allowed if Low ductility" &
        " reo is used.")
        Me._txtDuctilityClass_7.Visible = False
        Me._txtDuctilityClass_6.AcceptsReturn = True
        Me._txtDuctilityClass_6.BackColor = System.Drawing.Color.White
        Me._txtDuctilityClass_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtDuctilityClass_6.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtDuctilityClass_6.ForeColor = System.Drawing.Color.Black
        Me._txtDuctilityClass_6.Location = New System.Drawing.Point(448, 201)
        Me._txtDuctilityClass_6.MaxLength = 0
        Me._txtDuctilityClass_6.Multiline = True
        Me._txtDuctilityClass_6.Name = "_txtDuctilityClass_6"
        Me._txtDuctilityClass_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtDuctilityClass_6.Size = New System.Drawing.Size(57, 18)
        Me._txtDuctilityClass_6.TabIndex = 38
        Me._txtDuctilityClass_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtDuctilityClass_6, "Enter either Normal or Low. No redistribution of moment is allowed if Low ductility" &
        " reo is used.")
        Me._txtDuctilityClass_6.Visible = False
        Me._txtDuctilityClass_5.AcceptsReturn = True
        Me._txtDuctilityClass_5.BackColor = System.Drawing.Color.White
        Me._txtDuctilityClass_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtDuctilityClass_5.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtDuctilityClass_5.ForeColor = System.Drawing.Color.Black
        Me._txtDuctilityClass_5.Location = New System.Drawing.Point(392, 201)
        Me._txtDuctilityClass_5.MaxLength = 0
        Me._txtDuctilityClass_5.Multiline = True
        Me._txtDuctilityClass_5.Name = "_txtDuctilityClass_5"
        Me._txtDuctilityClass_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtDuctilityClass_5.Size = New System.Drawing.Size(57, 18)
        Me._txtDuctilityClass_5.TabIndex = 37
        Me._txtDuctilityClass_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtDuctilityClass_5, "Enter either Normal or Low. No redistribution of moment is allowed if Low ductility" &
        " reo is used.")
        Me._txtDuctilityClass_5.Visible = False
        Me._txtDuctilityClass_4.AcceptsReturn = True
        Me._txtDuctilityClass_4.BackColor = System.Drawing.Color.White
        Me._txtDuctilityClass_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtDuctilityClass_4.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtDuctilityClass_4.ForeColor = System.Drawing.Color.Black
        Me._txtDuctilityClass_4.Location = New System.Drawing.Point(336, 201)
        Me._txtDuctilityClass_4.MaxLength = 0
        Me._txtDuctilityClass_4.Multiline = True
        Me._txtDuctilityClass_4.Name = "_txtDuctilityClass_4"
        Me._txtDuctilityClass_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtDuctilityClass_4.Size = New System.Drawing.Size(57, 18)
        Me._txtDuctilityClass_4.TabIndex = 36
        Me._txtDuctilityClass_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtDuctilityClass_4, "Enter either Normal or Low. No redistribution of moment is allowed if Low ductility" &
        " reo is used.")
        Me._txtDuctilityClass_4.Visible = False
        Me._txtDuctilityClass_3.AcceptsReturn = True
        Me._txtDuctilityClass_3.BackColor = System.Drawing.Color.White
        Me._txtDuctilityClass_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtDuctilityClass_3.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtDuctilityClass_3.ForeColor = System.Drawing.Color.Black
        Me._txtDuctilityClass_3.Location = New System.Drawing.Point(280, 201)
        Me._txtDuctilityClass_3.MaxLength = 0
        Me._txtDuctilityClass_3.Multiline = True
        Me._txtDuctilityClass_3.Name = "_txtDuctilityClass_3"
        Me._txtDuctilityClass_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtDuctilityClass_3.Size = New System.Drawing.Size(57, 18)
        Me._txtDuctilityClass_3.TabIndex = 35
        Me._txtDuctilityClass_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtDuctilityClass_3, "Enter either Normal or Low. No redistribution of moment is allowed if Low ductility" &
        " reo is used.")
        Me._txtDuctilityClass_3.Visible = False
        Me._txtDuctilityClass_2.AcceptsReturn = True
        Me._txtDuctilityClass_2.BackColor = System.Drawing.Color.White
        Me._txtDuctilityClass_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtDuctilityClass_2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtDuctilityClass_2.ForeColor = System.Drawing.Color.Black
        Me._txtDuctilityClass_2.Location = New System.Drawing.Point(224, 201)
        Me._txtDuctilityClass_2.MaxLength = 0
        Me._txtDuctilityClass_2.Multiline = True
        Me._txtDuctilityClass_2.Name = "_txtDuctilityClass_2"
        Me._txtDuctilityClass_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtDuctilityClass_2.Size = New System.Drawing.Size(57, 18)
        Me._txtDuctilityClass_2.TabIndex = 3
        Me._txtDuctilityClass_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtDuctilityClass_2, "Enter either Normal or Low. No redistribution of moment is allowed if Low ductility" &
        " reo is used.")
        Me._txtDuctilityClass_2.Visible = False
        Me._txtPosReoEffRHS_10.AcceptsReturn = True
        Me._txtPosReoEffRHS_10.BackColor = System.Drawing.Color.DimGray
        Me._txtPosReoEffRHS_10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosReoEffRHS_10.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPosReoEffRHS_10.ForeColor = System.Drawing.Color.White
        Me._txtPosReoEffRHS_10.Location = New System.Drawing.Point(696, 621)
        Me._txtPosReoEffRHS_10.MaxLength = 0
        Me._txtPosReoEffRHS_10.Multiline = True
        Me._txtPosReoEffRHS_10.Name = "_txtPosReoEffRHS_10"
        Me._txtPosReoEffRHS_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosReoEffRHS_10.Size = New System.Drawing.Size(57, 18)
        Me._txtPosReoEffRHS_10.TabIndex = 138
        Me._txtPosReoEffRHS_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosReoEffRHS_10, "Must be entered if reinforcement provided and curtailment point known. Distance wo" &
        "uld be up to end of reinforcement plus anchorage length.")
        Me._txtPosReoEffRHS_10.Visible = False
        Me._txtPosReoEffLHS_10.AcceptsReturn = True
        Me._txtPosReoEffLHS_10.BackColor = System.Drawing.Color.DimGray
        Me._txtPosReoEffLHS_10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosReoEffLHS_10.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPosReoEffLHS_10.ForeColor = System.Drawing.Color.White
        Me._txtPosReoEffLHS_10.Location = New System.Drawing.Point(696, 602)
        Me._txtPosReoEffLHS_10.MaxLength = 0
        Me._txtPosReoEffLHS_10.Multiline = True
        Me._txtPosReoEffLHS_10.Name = "_txtPosReoEffLHS_10"
        Me._txtPosReoEffLHS_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosReoEffLHS_10.Size = New System.Drawing.Size(57, 18)
        Me._txtPosReoEffLHS_10.TabIndex = 129
        Me._txtPosReoEffLHS_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosReoEffLHS_10, "Must be entered if reinforcement provided and curtailment point known. Distance wo" &
        "uld be up to end of reinforcement plus anchorage length.")
        Me._txtPosReoEffLHS_10.Visible = False
        Me._txtPosReoEffRHS_9.AcceptsReturn = True
        Me._txtPosReoEffRHS_9.BackColor = System.Drawing.Color.DimGray
        Me._txtPosReoEffRHS_9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosReoEffRHS_9.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPosReoEffRHS_9.ForeColor = System.Drawing.Color.White
        Me._txtPosReoEffRHS_9.Location = New System.Drawing.Point(640, 621)
        Me._txtPosReoEffRHS_9.MaxLength = 0
        Me._txtPosReoEffRHS_9.Multiline = True
        Me._txtPosReoEffRHS_9.Name = "_txtPosReoEffRHS_9"
        Me._txtPosReoEffRHS_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosReoEffRHS_9.Size = New System.Drawing.Size(57, 18)
        Me._txtPosReoEffRHS_9.TabIndex = 137
        Me._txtPosReoEffRHS_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosReoEffRHS_9, "Must be entered if reinforcement provided and curtailment point known. Distance wo" &
        "uld be up to end of reinforcement plus anchorage length.")
        Me._txtPosReoEffRHS_9.Visible = False
        Me._txtPosReoEffLHS_9.AcceptsReturn = True
        Me._txtPosReoEffLHS_9.BackColor = System.Drawing.Color.DimGray
        Me._txtPosReoEffLHS_9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosReoEffLHS_9.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPosReoEffLHS_9.ForeColor = System.Drawing.Color.White
        Me._txtPosReoEffLHS_9.Location = New System.Drawing.Point(640, 602)
        Me._txtPosReoEffLHS_9.MaxLength = 0
        Me._txtPosReoEffLHS_9.Multiline = True
        Me._txtPosReoEffLHS_9.Name = "_txtPosReoEffLHS_9"
        Me._txtPosReoEffLHS_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosReoEffLHS_9.Size = New System.Drawing.Size(57, 18)
        Me._txtPosReoEffLHS_9.TabIndex = 128
        Me._txtPosReoEffLHS_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosReoEffLHS_9, "Must be entered if reinforcement provided and curtailment point known. Distance wo" &
        "uld be up to end of reinforcement plus anchorage length.")
        Me._txtPosReoEffLHS_9.Visible = False
        Me._txtPosReoEffRHS_8.AcceptsReturn = True
        Me._txtPosReoEffRHS_8.BackColor = System.Drawing.Color.DimGray
        Me._txtPosReoEffRHS_8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosReoEffRHS_8.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPosReoEffRHS_8.ForeColor = System.Drawing.Color.White
        Me._txtPosReoEffRHS_8.Location = New System.Drawing.Point(584, 621)
        Me._txtPosReoEffRHS_8.MaxLength = 0
        Me._txtPosReoEffRHS_8.Multiline = True
        Me._txtPosReoEffRHS_8.Name = "_txtPosReoEffRHS_8"
        Me._txtPosReoEffRHS_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosReoEffRHS_8.Size = New System.Drawing.Size(57, 18)
        Me._txtPosReoEffRHS_8.TabIndex = 136
        Me._txtPosReoEffRHS_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosReoEffRHS_8, "Must be entered if reinforcement provided and curtailment point known. Distance wo" &
        "uld be up to end of reinforcement plus anchorage length.")
        Me._txtPosReoEffRHS_8.Visible = False
        Me._txtPosReoEffLHS_8.AcceptsReturn = True
        Me._txtPosReoEffLHS_8.BackColor = System.Drawing.Color.DimGray
        Me._txtPosReoEffLHS_8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosReoEffLHS_8.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPosReoEffLHS_8.ForeColor = System.Drawing.Color.White
        Me._txtPosReoEffLHS_8.Location = New System.Drawing.Point(584, 602)
        Me._txtPosReoEffLHS_8.MaxLength = 0
        Me._txtPosReoEffLHS_8.Multiline = True
        Me._txtPosReoEffLHS_8.Name = "_txtPosReoEffLHS_8"
        Me._txtPosReoEffLHS_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosReoEffLHS_8.Size = New System.Drawing.Size(57, 18)
        Me._txtPosReoEffLHS_8.TabIndex = 127
        Me._txtPosReoEffLHS_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosReoEffLHS_8, "Must be entered if reinforcement provided and curtailment point known. Distance wo" &
        "uld be up to end of reinforcement plus anchorage length.")
        Me._txtPosReoEffLHS_8.Visible = False
        Me._txtPosReoEffRHS_7.AcceptsReturn = True
        Me._txtPosReoEffRHS_7.BackColor = System.Drawing.Color.DimGray
        Me._txtPosReoEffRHS_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosReoEffRHS_7.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPosReoEffRHS_7.ForeColor = System.Drawing.Color.White
        Me._txtPosReoEffRHS_7.Location = New System.Drawing.Point(528, 621)
        Me._txtPosReoEffRHS_7.MaxLength = 0
        Me._txtPosReoEffRHS_7.Multiline = True
        Me._txtPosReoEffRHS_7.Name = "_txtPosReoEffRHS_7"
        Me._txtPosReoEffRHS_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosReoEffRHS_7.Size = New System.Drawing.Size(57, 18)
        Me._txtPosReoEffRHS_7.TabIndex = 135
        Me._txtPosReoEffRHS_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosReoEffRHS_7, "Must be entered if reinforcement provided and curtailment point known. Distance wo" &
        "uld be up to end of reinforcement plus anchorage length.")
        Me._txtPosReoEffRHS_7.Visible = False
        Me._txtPosReoEffLHS_7.AcceptsReturn = True
        Me._txtPosReoEffLHS_7.BackColor = System.Drawing.Color.DimGray
        Me._txtPosReoEffLHS_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosReoEffLHS_7.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPosReoEffLHS_7.ForeColor = System.Drawing.Color.White
        Me._txtPosReoEffLHS_7.Location = New System.Drawing.Point(528, 602)
        Me._txtPosReoEffLHS_7.MaxLength = 0
        Me._txtPosReoEffLHS_7.Multiline = True
        Me._txtPosReoEffLHS_7.Name = "_txtPosReoEffLHS_7"
        Me._txtPosReoEffLHS_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosReoEffLHS_7.Size = New System.Drawing.Size(57, 18)
        Me._txtPosReoEffLHS_7.TabIndex = 126
        Me._txtPosReoEffLHS_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosReoEffLHS_7, "Must be entered if reinforcement provided and curtailment point known. Distance wo" &
        "uld be up to end of reinforcement plus anchorage length.")
        Me._txtPosReoEffLHS_7.Visible = False
        Me._txtPosReoEffRHS_6.AcceptsReturn = True
        Me._txtPosReoEffRHS_6.BackColor = System.Drawing.Color.DimGray
        Me._txtPosReoEffRHS_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosReoEffRHS_6.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPosReoEffRHS_6.ForeColor = System.Drawing.Color.White
        Me._txtPosReoEffRHS_6.Location = New System.Drawing.Point(472, 621)
        Me._txtPosReoEffRHS_6.MaxLength = 0
        Me._txtPosReoEffRHS_6.Multiline = True
        Me._txtPosReoEffRHS_6.Name = "_txtPosReoEffRHS_6"
        Me._txtPosReoEffRHS_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosReoEffRHS_6.Size = New System.Drawing.Size(57, 18)
        Me._txtPosReoEffRHS_6.TabIndex = 134
        Me._txtPosReoEffRHS_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosReoEffRHS_6, "Must be entered if reinforcement provided and curtailment point known. Distance wo" &
        "uld be up to end of reinforcement plus anchorage length.")
        Me._txtPosReoEffRHS_6.Visible = False
        Me._txtPosReoEffLHS_6.AcceptsReturn = True
        Me._txtPosReoEffLHS_6.BackColor = System.Drawing.Color.DimGray
        Me._txtPosReoEffLHS_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosReoEffLHS_6.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPosReoEffLHS_6.ForeColor = System.Drawing.Color.White
        Me._txtPosReoEffLHS_6.Location = New System.Drawing.Point(472, 602)
        Me._txtPosReoEffLHS_6.MaxLength = 0
        Me._txtPosReoEffLHS_6.Multiline = True
        Me._txtPosReoEffLHS_6.Name = "_txtPosReoEffLHS_6"
        Me._txtPosReoEffLHS_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosReoEffLHS_6.Size = New System.Drawing.Size(57, 18)
        Me._txtPosReoEffLHS_6.TabIndex = 125
        Me._txtPosReoEffLHS_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosReoEffLHS_6, "Must be entered if reinforcement provided and curtailment point known. Distance wo" &
        "uld be up to end of reinforcement plus anchorage length.")
        Me._txtPosReoEffLHS_6.Visible = False
        Me._txtPosReoEffRHS_5.AcceptsReturn = True
        Me._txtPosReoEffRHS_5.BackColor = System.Drawing.Color.DimGray
        Me._txtPosReoEffRHS_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosReoEffRHS_5.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPosReoEffRHS_5.ForeColor = System.Drawing.Color.White
        Me._txtPosReoEffRHS_5.Location = New System.Drawing.Point(416, 621)
        Me._txtPosReoEffRHS_5.MaxLength = 0
        Me._txtPosReoEffRHS_5.Multiline = True
        Me._txtPosReoEffRHS_5.Name = "_txtPosReoEffRHS_5"
        Me._txtPosReoEffRHS_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosReoEffRHS_5.Size = New System.Drawing.Size(57, 18)
        Me._txtPosReoEffRHS_5.TabIndex = 133
        Me._txtPosReoEffRHS_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosReoEffRHS_5, "Must be entered if reinforcement provided and curtailment point known. Distance wo" &
        "uld be up to end of reinforcement plus anchorage length.")
        Me._txtPosReoEffRHS_5.Visible = False
        Me._txtPosReoEffLHS_5.AcceptsReturn = True
        Me._txtPosReoEffLHS_5.BackColor = System.Drawing.Color.DimGray
        Me._txtPosReoEffLHS_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosReoEffLHS_5.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPosReoEffLHS_5.ForeColor = System.Drawing.Color.White
        Me._txtPosReoEffLHS_5.Location = New System.Drawing.Point(416, 602)
        Me._txtPosReoEffLHS_5.MaxLength = 0
        Me._txtPosReoEffLHS_5.Multiline = True
        Me._txtPosReoEffLHS_5.Name = "_txtPosReoEffLHS_5"
        Me._txtPosReoEffLHS_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosReoEffLHS_5.Size = New System.Drawing.Size(57, 18)
        Me._txtPosReoEffLHS_5.TabIndex = 124
        Me._txtPosReoEffLHS_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosReoEffLHS_5, "Must be entered if reinforcement provided and curtailment point known. Distance wo" &
        "uld be up to end of reinforcement plus anchorage length.")
        Me._txtPosReoEffLHS_5.Visible = False
        Me._txtPosReoEffRHS_4.AcceptsReturn = True
        Me._txtPosReoEffRHS_4.BackColor = System.Drawing.Color.DimGray
        Me._txtPosReoEffRHS_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosReoEffRHS_4.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPosReoEffRHS_4.ForeColor = System.Drawing.Color.White
        Me._txtPosReoEffRHS_4.Location = New System.Drawing.Point(360, 621)
        Me._txtPosReoEffRHS_4.MaxLength = 0
        Me._txtPosReoEffRHS_4.Multiline = True
        Me._txtPosReoEffRHS_4.Name = "_txtPosReoEffRHS_4"
        Me._txtPosReoEffRHS_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosReoEffRHS_4.Size = New System.Drawing.Size(57, 18)
        Me._txtPosReoEffRHS_4.TabIndex = 132
        Me._txtPosReoEffRHS_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosReoEffRHS_4, "Must be entered if reinforcement provided and curtailment point known. Distance wo" &
        "uld be up to end of reinforcement plus anchorage length.")
        Me._txtPosReoEffRHS_4.Visible = False
        Me._txtPosReoEffLHS_4.AcceptsReturn = True
        Me._txtPosReoEffLHS_4.BackColor = System.Drawing.Color.DimGray
        Me._txtPosReoEffLHS_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosReoEffLHS_4.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPosReoEffLHS_4.ForeColor = System.Drawing.Color.White
        Me._txtPosReoEffLHS_4.Location = New System.Drawing.Point(360, 602)
        Me._txtPosReoEffLHS_4.MaxLength = 0
        Me._txtPosReoEffLHS_4.Multiline = True
        Me._txtPosReoEffLHS_4.Name = "_txtPosReoEffLHS_4"
        Me._txtPosReoEffLHS_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosReoEffLHS_4.Size = New System.Drawing.Size(57, 18)
        Me._txtPosReoEffLHS_4.TabIndex = 123
        Me._txtPosReoEffLHS_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosReoEffLHS_4, "Must be entered if reinforcement provided and curtailment point known. Distance wo" &
        "uld be up to end of reinforcement plus anchorage length.")
        Me._txtPosReoEffLHS_4.Visible = False
        Me._txtPosReoEffRHS_3.AcceptsReturn = True
        Me._txtPosReoEffRHS_3.BackColor = System.Drawing.Color.DimGray
        Me._txtPosReoEffRHS_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosReoEffRHS_3.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPosReoEffRHS_3.ForeColor = System.Drawing.Color.White
        Me._txtPosReoEffRHS_3.Location = New System.Drawing.Point(304, 621)
        Me._txtPosReoEffRHS_3.MaxLength = 0
        Me._txtPosReoEffRHS_3.Multiline = True
        Me._txtPosReoEffRHS_3.Name = "_txtPosReoEffRHS_3"
        Me._txtPosReoEffRHS_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosReoEffRHS_3.Size = New System.Drawing.Size(57, 18)
        Me._txtPosReoEffRHS_3.TabIndex = 131
        Me._txtPosReoEffRHS_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosReoEffRHS_3, "Must be entered if reinforcement provided and curtailment point known. Distance wo" &
        "uld be up to end of reinforcement plus anchorage length.")
        Me._txtPosReoEffRHS_3.Visible = False
        Me._txtPosReoEffLHS_3.AcceptsReturn = True
        Me._txtPosReoEffLHS_3.BackColor = System.Drawing.Color.DimGray
        Me._txtPosReoEffLHS_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosReoEffLHS_3.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPosReoEffLHS_3.ForeColor = System.Drawing.Color.White
        Me._txtPosReoEffLHS_3.Location = New System.Drawing.Point(304, 602)
        Me._txtPosReoEffLHS_3.MaxLength = 0
        Me._txtPosReoEffLHS_3.Multiline = True
        Me._txtPosReoEffLHS_3.Name = "_txtPosReoEffLHS_3"
        Me._txtPosReoEffLHS_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosReoEffLHS_3.Size = New System.Drawing.Size(57, 18)
        Me._txtPosReoEffLHS_3.TabIndex = 122
        Me._txtPosReoEffLHS_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosReoEffLHS_3, "Must be entered if reinforcement provided and curtailment point known. Distance wo" &
        "uld be up to end of reinforcement plus anchorage length.")
        Me._txtPosReoEffLHS_3.Visible = False
        Me._txtPosReoEffRHS_2.AcceptsReturn = True
        Me._txtPosReoEffRHS_2.BackColor = System.Drawing.Color.DimGray
        Me._txtPosReoEffRHS_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosReoEffRHS_2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPosReoEffRHS_2.ForeColor = System.Drawing.Color.White
        Me._txtPosReoEffRHS_2.Location = New System.Drawing.Point(248, 621)
        Me._txtPosReoEffRHS_2.MaxLength = 0
        Me._txtPosReoEffRHS_2.Multiline = True
        Me._txtPosReoEffRHS_2.Name = "_txtPosReoEffRHS_2"
        Me._txtPosReoEffRHS_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosReoEffRHS_2.Size = New System.Drawing.Size(57, 18)
        Me._txtPosReoEffRHS_2.TabIndex = 130
        Me._txtPosReoEffRHS_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosReoEffRHS_2, "Must be entered if reinforcement provided and curtailment point known. Distance wo" &
        "uld be up to end of reinforcement plus anchorage length.")
        Me._txtPosReoEffRHS_2.Visible = False
        Me._txtPosReoEffLHS_2.AcceptsReturn = True
        Me._txtPosReoEffLHS_2.BackColor = System.Drawing.Color.DimGray
        Me._txtPosReoEffLHS_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosReoEffLHS_2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPosReoEffLHS_2.ForeColor = System.Drawing.Color.White
        Me._txtPosReoEffLHS_2.Location = New System.Drawing.Point(248, 602)
        Me._txtPosReoEffLHS_2.MaxLength = 0
        Me._txtPosReoEffLHS_2.Multiline = True
        Me._txtPosReoEffLHS_2.Name = "_txtPosReoEffLHS_2"
        Me._txtPosReoEffLHS_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosReoEffLHS_2.Size = New System.Drawing.Size(57, 18)
        Me._txtPosReoEffLHS_2.TabIndex = 121
        Me._txtPosReoEffLHS_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosReoEffLHS_2, "Must be entered if reinforcement provided and curtailment point known. Distance wo" &
        "uld be up to end of reinforcement plus anchorage length.")
        Me._txtPosReoEffLHS_2.Visible = False
        Me._txtPosReoEffRHS_1.AcceptsReturn = True
        Me._txtPosReoEffRHS_1.BackColor = System.Drawing.Color.DimGray
        Me._txtPosReoEffRHS_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosReoEffRHS_1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPosReoEffRHS_1.ForeColor = System.Drawing.Color.White
        Me._txtPosReoEffRHS_1.Location = New System.Drawing.Point(192, 621)
        Me._txtPosReoEffRHS_1.MaxLength = 0
        Me._txtPosReoEffRHS_1.Multiline = True
        Me._txtPosReoEffRHS_1.Name = "_txtPosReoEffRHS_1"
        Me._txtPosReoEffRHS_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosReoEffRHS_1.Size = New System.Drawing.Size(57, 18)
        Me._txtPosReoEffRHS_1.TabIndex = 15
        Me._txtPosReoEffRHS_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosReoEffRHS_1, "Must be entered if reinforcement provided and curtailment point known. Distance wo" &
        "uld be up to end of reinforcement plus anchorage length.")
        Me._txtPosReoEffRHS_1.Visible = False
        Me._txtPosReoEffLHS_1.AcceptsReturn = True
        Me._txtPosReoEffLHS_1.BackColor = System.Drawing.Color.DimGray
        Me._txtPosReoEffLHS_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosReoEffLHS_1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPosReoEffLHS_1.ForeColor = System.Drawing.Color.White
        Me._txtPosReoEffLHS_1.Location = New System.Drawing.Point(192, 602)
        Me._txtPosReoEffLHS_1.MaxLength = 0
        Me._txtPosReoEffLHS_1.Multiline = True
        Me._txtPosReoEffLHS_1.Name = "_txtPosReoEffLHS_1"
        Me._txtPosReoEffLHS_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosReoEffLHS_1.Size = New System.Drawing.Size(57, 18)
        Me._txtPosReoEffLHS_1.TabIndex = 14
        Me._txtPosReoEffLHS_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosReoEffLHS_1, "Must be entered if reinforcement provided and curtailment point known. Distance wo" &
        "uld be up to end of reinforcement plus anchorage length.")
        Me._txtPosReoEffLHS_1.Visible = False
        Me._txtPosReoEffDepth_10.AcceptsReturn = True
        Me._txtPosReoEffDepth_10.BackColor = System.Drawing.Color.DimGray
        Me._txtPosReoEffDepth_10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosReoEffDepth_10.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPosReoEffDepth_10.ForeColor = System.Drawing.Color.White
        Me._txtPosReoEffDepth_10.Location = New System.Drawing.Point(696, 558)
        Me._txtPosReoEffDepth_10.MaxLength = 0
        Me._txtPosReoEffDepth_10.Multiline = True
        Me._txtPosReoEffDepth_10.Name = "_txtPosReoEffDepth_10"
        Me._txtPosReoEffDepth_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosReoEffDepth_10.Size = New System.Drawing.Size(57, 18)
        Me._txtPosReoEffDepth_10.TabIndex = 120
        Me._txtPosReoEffDepth_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosReoEffDepth_10, "Enter the effective depth of the reinforcement (if provided), e.g. slab depth - ri" &
        "b height (55mm) and allowance for bar diameter.")
        Me._txtPosReoEffDepth_10.Visible = False
        Me._txtPosReoEffDepth_9.AcceptsReturn = True
        Me._txtPosReoEffDepth_9.BackColor = System.Drawing.Color.DimGray
        Me._txtPosReoEffDepth_9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosReoEffDepth_9.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPosReoEffDepth_9.ForeColor = System.Drawing.Color.White
        Me._txtPosReoEffDepth_9.Location = New System.Drawing.Point(640, 558)
        Me._txtPosReoEffDepth_9.MaxLength = 0
        Me._txtPosReoEffDepth_9.Multiline = True
        Me._txtPosReoEffDepth_9.Name = "_txtPosReoEffDepth_9"
        Me._txtPosReoEffDepth_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosReoEffDepth_9.Size = New System.Drawing.Size(57, 18)
        Me._txtPosReoEffDepth_9.TabIndex = 119
        Me._txtPosReoEffDepth_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosReoEffDepth_9, "Enter the effective depth of the reinforcement (if provided), e.g. slab depth - ri" &
        "b height (55mm) and allowance for bar diameter.")
        Me._txtPosReoEffDepth_9.Visible = False
        Me._txtPosReoEffDepth_8.AcceptsReturn = True
        Me._txtPosReoEffDepth_8.BackColor = System.Drawing.Color.DimGray
        Me._txtPosReoEffDepth_8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosReoEffDepth_8.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPosReoEffDepth_8.ForeColor = System.Drawing.Color.White
        Me._txtPosReoEffDepth_8.Location = New System.Drawing.Point(584, 558)
        Me._txtPosReoEffDepth_8.MaxLength = 0
        Me._txtPosReoEffDepth_8.Multiline = True
        Me._txtPosReoEffDepth_8.Name = "_txtPosReoEffDepth_8"
        Me._txtPosReoEffDepth_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosReoEffDepth_8.Size = New System.Drawing.Size(57, 18)
        Me._txtPosReoEffDepth_8.TabIndex = 118
        Me._txtPosReoEffDepth_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosReoEffDepth_8, "Enter the effective depth of the reinforcement (if provided), e.g. slab depth - ri" &
        "b height (55mm) and allowance for bar diameter.")
        Me._txtPosReoEffDepth_8.Visible = False
        Me._txtPosReoEffDepth_7.AcceptsReturn = True
        Me._txtPosReoEffDepth_7.BackColor = System.Drawing.Color.DimGray
        Me._txtPosReoEffDepth_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosReoEffDepth_7.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPosReoEffDepth_7.ForeColor = System.Drawing.Color.White
        Me._txtPosReoEffDepth_7.Location = New System.Drawing.Point(528, 558)
        Me._txtPosReoEffDepth_7.MaxLength = 0
        Me._txtPosReoEffDepth_7.Multiline = True
        Me._txtPosReoEffDepth_7.Name = "_txtPosReoEffDepth_7"
        Me._txtPosReoEffDepth_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosReoEffDepth_7.Size = New System.Drawing.Size(57, 18)
        Me._txtPosReoEffDepth_7.TabIndex = 117
        Me._txtPosReoEffDepth_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosReoEffDepth_7, "Enter the effective depth of the reinforcement (if provided), e.g. slab depth - ri" &
        "b height (55mm) and allowance for bar diameter.")
        Me._txtPosReoEffDepth_7.Visible = False
        Me._txtPosReoEffDepth_6.AcceptsReturn = True
        Me._txtPosReoEffDepth_6.BackColor = System.Drawing.Color.DimGray
        Me._txtPosReoEffDepth_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosReoEffDepth_6.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPosReoEffDepth_6.ForeColor = System.Drawing.Color.White
        Me._txtPosReoEffDepth_6.Location = New System.Drawing.Point(472, 558)
        Me._txtPosReoEffDepth_6.MaxLength = 0
        Me._txtPosReoEffDepth_6.Multiline = True
        Me._txtPosReoEffDepth_6.Name = "_txtPosReoEffDepth_6"
        Me._txtPosReoEffDepth_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosReoEffDepth_6.Size = New System.Drawing.Size(57, 18)
        Me._txtPosReoEffDepth_6.TabIndex = 116
        Me._txtPosReoEffDepth_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosReoEffDepth_6, "Enter the effective depth of the reinforcement (if provided), e.g. slab depth - ri" &
        "b height (55mm) and allowance for bar diameter.")
        Me._txtPosReoEffDepth_6.Visible = False
        Me._txtPosReoEffDepth_5.AcceptsReturn = True
        Me._txtPosReoEffDepth_5.BackColor = System.Drawing.Color.DimGray
        Me._txtPosReoEffDepth_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosReoEffDepth_5.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPosReoEffDepth_5.ForeColor = System.Drawing.Color.White
        Me._txtPosReoEffDepth_5.Location = New System.Drawing.Point(416, 558)
        Me._txtPosReoEffDepth_5.MaxLength = 0
        Me._txtPosReoEffDepth_5.Multiline = True
        Me._txtPosReoEffDepth_5.Name = "_txtPosReoEffDepth_5"
        Me._txtPosReoEffDepth_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosReoEffDepth_5.Size = New System.Drawing.Size(57, 18)
        Me._txtPosReoEffDepth_5.TabIndex = 115
        Me._txtPosReoEffDepth_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosReoEffDepth_5, "Enter the effective depth of the reinforcement (if provided), e.g. slab depth - ri" &
        "b height (55mm) and allowance for bar diameter.")
        Me._txtPosReoEffDepth_5.Visible = False
        Me._txtPosReoEffDepth_4.AcceptsReturn = True
        Me._txtPosReoEffDepth_4.BackColor = System.Drawing.Color.DimGray
        Me._txtPosReoEffDepth_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosReoEffDepth_4.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPosReoEffDepth_4.ForeColor = System.Drawing.Color.White
        Me._txtPosReoEffDepth_4.Location = New System.Drawing.Point(360, 558)
        Me._txtPosReoEffDepth_4.MaxLength = 0
        Me._txtPosReoEffDepth_4.Multiline = True
        Me._txtPosReoEffDepth_4.Name = "_txtPosReoEffDepth_4"
        Me._txtPosReoEffDepth_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosReoEffDepth_4.Size = New System.Drawing.Size(57, 18)
        Me._txtPosReoEffDepth_4.TabIndex = 114
        Me._txtPosReoEffDepth_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosReoEffDepth_4, "Enter the effective depth of the reinforcement (if provided), e.g. slab depth - ri" &
        "b height (55mm) and allowance for bar diameter.")
        Me._txtPosReoEffDepth_4.Visible = False
        Me._txtPosReoEffDepth_3.AcceptsReturn = True
        Me._txtPosReoEffDepth_3.BackColor = System.Drawing.Color.DimGray
        Me._txtPosReoEffDepth_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosReoEffDepth_3.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPosReoEffDepth_3.ForeColor = System.Drawing.Color.White
        Me._txtPosReoEffDepth_3.Location = New System.Drawing.Point(304, 558)
        Me._txtPosReoEffDepth_3.MaxLength = 0
        Me._txtPosReoEffDepth_3.Multiline = True
        Me._txtPosReoEffDepth_3.Name = "_txtPosReoEffDepth_3"
        Me._txtPosReoEffDepth_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosReoEffDepth_3.Size = New System.Drawing.Size(57, 18)
        Me._txtPosReoEffDepth_3.TabIndex = 113
        Me._txtPosReoEffDepth_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosReoEffDepth_3, "Enter the effective depth of the reinforcement (if provided), e.g. slab depth - ri" &
        "b height (55mm) and allowance for bar diameter.")
        Me._txtPosReoEffDepth_3.Visible = False
        Me._txtPosReoEffDepth_2.AcceptsReturn = True
        Me._txtPosReoEffDepth_2.BackColor = System.Drawing.Color.DimGray
        Me._txtPosReoEffDepth_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosReoEffDepth_2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPosReoEffDepth_2.ForeColor = System.Drawing.Color.White
        Me._txtPosReoEffDepth_2.Location = New System.Drawing.Point(248, 558)
        Me._txtPosReoEffDepth_2.MaxLength = 0
        Me._txtPosReoEffDepth_2.Multiline = True
        Me._txtPosReoEffDepth_2.Name = "_txtPosReoEffDepth_2"
        Me._txtPosReoEffDepth_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosReoEffDepth_2.Size = New System.Drawing.Size(57, 18)
        Me._txtPosReoEffDepth_2.TabIndex = 112
        Me._txtPosReoEffDepth_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosReoEffDepth_2, "Enter the effective depth of the reinforcement (if provided), e.g. slab depth - ri" &
        "b height (55mm) and allowance for bar diameter.")
        Me._txtPosReoEffDepth_2.Visible = False
        Me._txtPosReoEffDepth_1.AcceptsReturn = True
        Me._txtPosReoEffDepth_1.BackColor = System.Drawing.Color.DimGray
        Me._txtPosReoEffDepth_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosReoEffDepth_1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPosReoEffDepth_1.ForeColor = System.Drawing.Color.White
        Me._txtPosReoEffDepth_1.Location = New System.Drawing.Point(192, 558)
        Me._txtPosReoEffDepth_1.MaxLength = 0
        Me._txtPosReoEffDepth_1.Multiline = True
        Me._txtPosReoEffDepth_1.Name = "_txtPosReoEffDepth_1"
        Me._txtPosReoEffDepth_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosReoEffDepth_1.Size = New System.Drawing.Size(57, 18)
        Me._txtPosReoEffDepth_1.TabIndex = 13
        Me._txtPosReoEffDepth_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosReoEffDepth_1, "Enter the effective depth of the reinforcement (if provided), e.g. slab depth - ri" &
        "b height (55mm) and allowance for bar diameter.")
        Me._txtPosReoEffDepth_1.Visible = False
        Me._txtPosReoStrength_10.AcceptsReturn = True
        Me._txtPosReoStrength_10.BackColor = System.Drawing.Color.DimGray
        Me._txtPosReoStrength_10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosReoStrength_10.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPosReoStrength_10.ForeColor = System.Drawing.Color.White
        Me._txtPosReoStrength_10.Location = New System.Drawing.Point(696, 522)
        Me._txtPosReoStrength_10.MaxLength = 0
        Me._txtPosReoStrength_10.Multiline = True
        Me._txtPosReoStrength_10.Name = "_txtPosReoStrength_10"
        Me._txtPosReoStrength_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosReoStrength_10.Size = New System.Drawing.Size(57, 18)
        Me._txtPosReoStrength_10.TabIndex = 102
        Me._txtPosReoStrength_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosReoStrength_10, "Enter the yield strength of the reinforcement, e.g. 400MPa or 450MPa or 500MPa. I" &
        "f reinforcement not provided, leave blank.")
        Me._txtPosReoStrength_10.Visible = False
        Me._txtPosReoStrength_9.AcceptsReturn = True
        Me._txtPosReoStrength_9.BackColor = System.Drawing.Color.DimGray
        Me._txtPosReoStrength_9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosReoStrength_9.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPosReoStrength_9.ForeColor = System.Drawing.Color.White
        Me._txtPosReoStrength_9.Location = New System.Drawing.Point(640, 522)
        Me._txtPosReoStrength_9.MaxLength = 0
        Me._txtPosReoStrength_9.Multiline = True
        Me._txtPosReoStrength_9.Name = "_txtPosReoStrength_9"
        Me._txtPosReoStrength_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosReoStrength_9.Size = New System.Drawing.Size(57, 18)
        Me._txtPosReoStrength_9.TabIndex = 101
        Me._txtPosReoStrength_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosReoStrength_9, "Enter the yield strength of the reinforcement, e.g. 400MPa or 450MPa or 500MPa. I" &
        "f reinforcement not provided, leave blank.")
        Me._txtPosReoStrength_9.Visible = False
        Me._txtPosReoStrength_8.AcceptsReturn = True
        Me._txtPosReoStrength_8.BackColor = System.Drawing.Color.DimGray
        Me._txtPosReoStrength_8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosReoStrength_8.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPosReoStrength_8.ForeColor = System.Drawing.Color.White
        Me._txtPosReoStrength_8.Location = New System.Drawing.Point(584, 522)
        Me._txtPosReoStrength_8.MaxLength = 0
        Me._txtPosReoStrength_8.Multiline = True
        Me._txtPosReoStrength_8.Name = "_txtPosReoStrength_8"
        Me._txtPosReoStrength_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosReoStrength_8.Size = New System.Drawing.Size(57, 18)
        Me._txtPosReoStrength_8.TabIndex = 100
        Me._txtPosReoStrength_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosReoStrength_8, "Enter the yield strength of the reinforcement, e.g. 400MPa or 450MPa or 500MPa. I" &
        "f reinforcement not provided, leave blank.")
        Me._txtPosReoStrength_8.Visible = False
        Me._txtPosReoStrength_7.AcceptsReturn = True
        Me._txtPosReoStrength_7.BackColor = System.Drawing.Color.DimGray
        Me._txtPosReoStrength_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosReoStrength_7.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPosReoStrength_7.ForeColor = System.Drawing.Color.White
        Me._txtPosReoStrength_7.Location = New System.Drawing.Point(528, 522)
        Me._txtPosReoStrength_7.MaxLength = 0
        Me._txtPosReoStrength_7.Multiline = True
        Me._txtPosReoStrength_7.Name = "_txtPosReoStrength_7"
        Me._txtPosReoStrength_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosReoStrength_7.Size = New System.Drawing.Size(57, 18)
        Me._txtPosReoStrength_7.TabIndex = 99
        Me._txtPosReoStrength_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosReoStrength_7, "Enter the yield strength of the reinforcement, e.g. 400MPa or 450MPa or 500MPa. I" &
        "f reinforcement not provided, leave blank.")
        Me._txtPosReoStrength_7.Visible = False
        Me._txtPosReoStrength_6.AcceptsReturn = True
        Me._txtPosReoStrength_6.BackColor = System.Drawing.Color.DimGray
        Me._txtPosReoStrength_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosReoStrength_6.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPosReoStrength_6.ForeColor = System.Drawing.Color.White
        Me._txtPosReoStrength_6.Location = New System.Drawing.Point(472, 522)
        Me._txtPosReoStrength_6.MaxLength = 0
        Me._txtPosReoStrength_6.Multiline = True
        Me._txtPosReoStrength_6.Name = "_txtPosReoStrength_6"
        Me._txtPosReoStrength_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosReoStrength_6.Size = New System.Drawing.Size(57, 18)
        Me._txtPosReoStrength_6.TabIndex = 98
        Me._txtPosReoStrength_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosReoStrength_6, "Enter the yield strength of the reinforcement, e.g. 400MPa or 450MPa or 500MPa. I" &
        "f reinforcement not provided, leave blank.")
        Me._txtPosReoStrength_6.Visible = False
        Me._txtPosReoStrength_5.AcceptsReturn = True
        Me._txtPosReoStrength_5.BackColor = System.Drawing.Color.DimGray
        Me._txtPosReoStrength_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosReoStrength_5.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPosReoStrength_5.ForeColor = System.Drawing.Color.White
        Me._txtPosReoStrength_5.Location = New System.Drawing.Point(416, 522)
        Me._txtPosReoStrength_5.MaxLength = 0
        Me._txtPosReoStrength_5.Multiline = True
        Me._txtPosReoStrength_5.Name = "_txtPosReoStrength_5"
        Me._txtPosReoStrength_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosReoStrength_5.Size = New System.Drawing.Size(57, 18)
        Me._txtPosReoStrength_5.TabIndex = 97
        Me._txtPosReoStrength_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosReoStrength_5, "Enter the yield strength of the reinforcement, e.g. 400MPa or 450MPa or 500MPa. I" &
        "f reinforcement not provided, leave blank.")
        Me._txtPosReoStrength_5.Visible = False
        Me._txtPosReoStrength_4.AcceptsReturn = True
        Me._txtPosReoStrength_4.BackColor = System.Drawing.Color.DimGray
        Me._txtPosReoStrength_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosReoStrength_4.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPosReoStrength_4.ForeColor = System.Drawing.Color.White
        Me._txtPosReoStrength_4.Location = New System.Drawing.Point(360, 522)
        Me._txtPosReoStrength_4.MaxLength = 0
        Me._txtPosReoStrength_4.Multiline = True
        Me._txtPosReoStrength_4.Name = "_txtPosReoStrength_4"
        Me._txtPosReoStrength_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosReoStrength_4.Size = New System.Drawing.Size(57, 18)
        Me._txtPosReoStrength_4.TabIndex = 96
        Me._txtPosReoStrength_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosReoStrength_4, "Enter the yield strength of the reinforcement, e.g. 400MPa or 450MPa or 500MPa. I" &
        "f reinforcement not provided, leave blank.")
        Me._txtPosReoStrength_4.Visible = False
        Me._txtPosReoStrength_3.AcceptsReturn = True
        Me._txtPosReoStrength_3.BackColor = System.Drawing.Color.DimGray
        Me._txtPosReoStrength_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosReoStrength_3.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPosReoStrength_3.ForeColor = System.Drawing.Color.White
        Me._txtPosReoStrength_3.Location = New System.Drawing.Point(304, 522)
        Me._txtPosReoStrength_3.MaxLength = 0
        Me._txtPosReoStrength_3.Multiline = True
        Me._txtPosReoStrength_3.Name = "_txtPosReoStrength_3"
        Me._txtPosReoStrength_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosReoStrength_3.Size = New System.Drawing.Size(57, 18)
        Me._txtPosReoStrength_3.TabIndex = 95
        Me._txtPosReoStrength_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosReoStrength_3, "Enter the yield strength of the reinforcement, e.g. 400MPa or 450MPa or 500MPa. I" &
        "f reinforcement not provided, leave blank.")
        Me._txtPosReoStrength_3.Visible = False
        Me._txtPosReoStrength_2.AcceptsReturn = True
        Me._txtPosReoStrength_2.BackColor = System.Drawing.Color.DimGray
        Me._txtPosReoStrength_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosReoStrength_2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPosReoStrength_2.ForeColor = System.Drawing.Color.White
        Me._txtPosReoStrength_2.Location = New System.Drawing.Point(248, 522)
        Me._txtPosReoStrength_2.MaxLength = 0
        Me._txtPosReoStrength_2.Multiline = True
        Me._txtPosReoStrength_2.Name = "_txtPosReoStrength_2"
        Me._txtPosReoStrength_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosReoStrength_2.Size = New System.Drawing.Size(57, 18)
        Me._txtPosReoStrength_2.TabIndex = 94
        Me._txtPosReoStrength_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosReoStrength_2, "Enter the yield strength of the reinforcement, e.g. 400MPa or 450MPa or 500MPa. I" &
        "f reinforcement not provided, leave blank.")
        Me._txtPosReoStrength_2.Visible = False
        Me._txtPosReoStrength_1.AcceptsReturn = True
        Me._txtPosReoStrength_1.BackColor = System.Drawing.Color.DimGray
        Me._txtPosReoStrength_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosReoStrength_1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPosReoStrength_1.ForeColor = System.Drawing.Color.White
        Me._txtPosReoStrength_1.Location = New System.Drawing.Point(192, 522)
        Me._txtPosReoStrength_1.MaxLength = 0
        Me._txtPosReoStrength_1.Multiline = True
        Me._txtPosReoStrength_1.Name = "_txtPosReoStrength_1"
        Me._txtPosReoStrength_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosReoStrength_1.Size = New System.Drawing.Size(57, 18)
        Me._txtPosReoStrength_1.TabIndex = 11
        Me._txtPosReoStrength_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosReoStrength_1, "Enter the yield strength of the reinforcement, e.g. 400MPa or 450MPa or 500MPa. I" &
        "f reinforcement not provided, leave blank.")
        Me._txtPosReoStrength_1.Visible = False
        Me._txtPosReoArea_10.AcceptsReturn = True
        Me._txtPosReoArea_10.BackColor = System.Drawing.Color.DimGray
        Me._txtPosReoArea_10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosReoArea_10.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPosReoArea_10.ForeColor = System.Drawing.Color.White
        Me._txtPosReoArea_10.Location = New System.Drawing.Point(696, 504)
        Me._txtPosReoArea_10.MaxLength = 0
        Me._txtPosReoArea_10.Multiline = True
        Me._txtPosReoArea_10.Name = "_txtPosReoArea_10"
        Me._txtPosReoArea_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosReoArea_10.Size = New System.Drawing.Size(57, 18)
        Me._txtPosReoArea_10.TabIndex = 93
        Me._txtPosReoArea_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosReoArea_10, "Enter the area of additional positive reo in each span in mm2 per metre width. Lea" &
        "ve boxes blank if area must be calculated or positive reinforcement is not provi" &
        "ded.")
        Me._txtPosReoArea_10.Visible = False
        Me._txtPosReoArea_9.AcceptsReturn = True
        Me._txtPosReoArea_9.BackColor = System.Drawing.Color.DimGray
        Me._txtPosReoArea_9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosReoArea_9.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPosReoArea_9.ForeColor = System.Drawing.Color.White
        Me._txtPosReoArea_9.Location = New System.Drawing.Point(640, 504)
    End Sub
End Class
