Partial Class FormworkDesign
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()
        Me._txtShear1_1.ForeColor = System.Drawing.Color.Black
        Me._txtShear1_1.Location = New System.Drawing.Point(198, 597)
        Me._txtShear1_1.MaxLength = 0
        Me._txtShear1_1.Multiline = True
        Me._txtShear1_1.Name = "_txtShear1_1"
        Me._txtShear1_1.ReadOnly = True
        Me._txtShear1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtShear1_1.Size = New System.Drawing.Size(57, 19)
        Me._txtShear1_1.TabIndex = 69
        Me._txtShear1_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtShear1_1, "The maximum support shear due to Stage I design loads is given here.")
        Me._txtReactCap1_1.AcceptsReturn = True
        Me._txtReactCap1_1.BackColor = System.Drawing.Color.White
        Me._txtReactCap1_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtReactCap1_1.ForeColor = System.Drawing.Color.Black
        Me._txtReactCap1_1.Location = New System.Drawing.Point(198, 471)
        Me._txtReactCap1_1.MaxLength = 0
        Me._txtReactCap1_1.Multiline = True
        Me._txtReactCap1_1.Name = "_txtReactCap1_1"
        Me._txtReactCap1_1.ReadOnly = True
        Me._txtReactCap1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtReactCap1_1.Size = New System.Drawing.Size(57, 19)
        Me._txtReactCap1_1.TabIndex = 68
        Me._txtReactCap1_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtReactCap1_1, "The maximum reaction capacity based on bearing width is given here.")
        Me._txtReact2b_1.AcceptsReturn = True
        Me._txtReact2b_1.BackColor = System.Drawing.Color.White
        Me._txtReact2b_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtReact2b_1.ForeColor = System.Drawing.Color.Black
        Me._txtReact2b_1.Location = New System.Drawing.Point(198, 455)
        Me._txtReact2b_1.MaxLength = 0
        Me._txtReact2b_1.Multiline = True
        Me._txtReact2b_1.Name = "_txtReact2b_1"
        Me._txtReact2b_1.ReadOnly = True
        Me._txtReact2b_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtReact2b_1.Size = New System.Drawing.Size(57, 19)
        Me._txtReact2b_1.TabIndex = 67
        Me._txtReact2b_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtReact2b_1, "The maximum support reaction due to Stage IIb design loads is given here.")
        Me._txtReact2a_1.AcceptsReturn = True
        Me._txtReact2a_1.BackColor = System.Drawing.Color.White
        Me._txtReact2a_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtReact2a_1.ForeColor = System.Drawing.Color.Black
        Me._txtReact2a_1.Location = New System.Drawing.Point(198, 439)
        Me._txtReact2a_1.MaxLength = 0
        Me._txtReact2a_1.Multiline = True
        Me._txtReact2a_1.Name = "_txtReact2a_1"
        Me._txtReact2a_1.ReadOnly = True
        Me._txtReact2a_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtReact2a_1.Size = New System.Drawing.Size(57, 19)
        Me._txtReact2a_1.TabIndex = 66
        Me._txtReact2a_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtReact2a_1, "The maximum support reaction due to Stage IIa design loads is given here.")
        Me._txtReact1_1.AcceptsReturn = True
        Me._txtReact1_1.BackColor = System.Drawing.Color.White
        Me._txtReact1_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtReact1_1.ForeColor = System.Drawing.Color.Black
        Me._txtReact1_1.Location = New System.Drawing.Point(198, 423)
        Me._txtReact1_1.MaxLength = 0
        Me._txtReact1_1.Multiline = True
        Me._txtReact1_1.Name = "_txtReact1_1"
        Me._txtReact1_1.ReadOnly = True
        Me._txtReact1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtReact1_1.Size = New System.Drawing.Size(57, 19)
        Me._txtReact1_1.TabIndex = 65
        Me._txtReact1_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtReact1_1, "The maximum support reaction due to Stage I design loads is given here.")
        Me._txtNegMom2a_1.AcceptsReturn = True
        Me._txtNegMom2a_1.BackColor = System.Drawing.Color.White
        Me._txtNegMom2a_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtNegMom2a_1.ForeColor = System.Drawing.Color.Black
        Me._txtNegMom2a_1.Location = New System.Drawing.Point(198, 349)
        Me._txtNegMom2a_1.MaxLength = 0
        Me._txtNegMom2a_1.Multiline = True
        Me._txtNegMom2a_1.Name = "_txtNegMom2a_1"
        Me._txtNegMom2a_1.ReadOnly = True
        Me._txtNegMom2a_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtNegMom2a_1.Size = New System.Drawing.Size(57, 19)
        Me._txtNegMom2a_1.TabIndex = 64
        Me._txtNegMom2a_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtNegMom2a_1, "The maximum negative moment at supports due to Stage IIa design loads is given he" &
        "re.")
        Me._txtNegMom1_1.AcceptsReturn = True
        Me._txtNegMom1_1.BackColor = System.Drawing.Color.White
        Me._txtNegMom1_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtNegMom1_1.ForeColor = System.Drawing.Color.Black
        Me._txtNegMom1_1.Location = New System.Drawing.Point(198, 333)
        Me._txtNegMom1_1.MaxLength = 0
        Me._txtNegMom1_1.Multiline = True
        Me._txtNegMom1_1.Name = "_txtNegMom1_1"
        Me._txtNegMom1_1.ReadOnly = True
        Me._txtNegMom1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtNegMom1_1.Size = New System.Drawing.Size(57, 19)
        Me._txtNegMom1_1.TabIndex = 63
        Me._txtNegMom1_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtNegMom1_1, "The maximum negative moment at supports due to Stage I design loads is given here" &
        ".")
        Me._txtPosMom2a_10.AcceptsReturn = True
        Me._txtPosMom2a_10.BackColor = System.Drawing.Color.White
        Me._txtPosMom2a_10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosMom2a_10.ForeColor = System.Drawing.Color.Black
        Me._txtPosMom2a_10.Location = New System.Drawing.Point(729, 246)
        Me._txtPosMom2a_10.MaxLength = 0
        Me._txtPosMom2a_10.Multiline = True
        Me._txtPosMom2a_10.Name = "_txtPosMom2a_10"
        Me._txtPosMom2a_10.ReadOnly = True
        Me._txtPosMom2a_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosMom2a_10.Size = New System.Drawing.Size(57, 19)
        Me._txtPosMom2a_10.TabIndex = 54
        Me._txtPosMom2a_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosMom2a_10, "The maximum positive moments in each span due to the Stage IIa design loads is gi" &
        "ven here")
        Me._txtPosMom2a_10.Visible = False
        Me._txtPosMom2a_9.AcceptsReturn = True
        Me._txtPosMom2a_9.BackColor = System.Drawing.Color.White
        Me._txtPosMom2a_9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosMom2a_9.ForeColor = System.Drawing.Color.Black
        Me._txtPosMom2a_9.Location = New System.Drawing.Point(673, 246)
        Me._txtPosMom2a_9.MaxLength = 0
        Me._txtPosMom2a_9.Multiline = True
        Me._txtPosMom2a_9.Name = "_txtPosMom2a_9"
        Me._txtPosMom2a_9.ReadOnly = True
        Me._txtPosMom2a_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosMom2a_9.Size = New System.Drawing.Size(57, 19)
        Me._txtPosMom2a_9.TabIndex = 53
        Me._txtPosMom2a_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosMom2a_9, "The maximum positive moments in each span due to the Stage IIa design loads is gi" &
        "ven here")
        Me._txtPosMom2a_9.Visible = False
        Me._txtPosMom2a_8.AcceptsReturn = True
        Me._txtPosMom2a_8.BackColor = System.Drawing.Color.White
        Me._txtPosMom2a_8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosMom2a_8.ForeColor = System.Drawing.Color.Black
        Me._txtPosMom2a_8.Location = New System.Drawing.Point(617, 246)
        Me._txtPosMom2a_8.MaxLength = 0
        Me._txtPosMom2a_8.Multiline = True
        Me._txtPosMom2a_8.Name = "_txtPosMom2a_8"
        Me._txtPosMom2a_8.ReadOnly = True
        Me._txtPosMom2a_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosMom2a_8.Size = New System.Drawing.Size(57, 19)
        Me._txtPosMom2a_8.TabIndex = 52
        Me._txtPosMom2a_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosMom2a_8, "The maximum positive moments in each span due to the Stage IIa design loads is gi" &
        "ven here")
        Me._txtPosMom2a_8.Visible = False
        Me._txtPosMom2a_7.AcceptsReturn = True
        Me._txtPosMom2a_7.BackColor = System.Drawing.Color.White
        Me._txtPosMom2a_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosMom2a_7.ForeColor = System.Drawing.Color.Black
        Me._txtPosMom2a_7.Location = New System.Drawing.Point(561, 246)
        Me._txtPosMom2a_7.MaxLength = 0
        Me._txtPosMom2a_7.Multiline = True
        Me._txtPosMom2a_7.Name = "_txtPosMom2a_7"
        Me._txtPosMom2a_7.ReadOnly = True
        Me._txtPosMom2a_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosMom2a_7.Size = New System.Drawing.Size(57, 19)
        Me._txtPosMom2a_7.TabIndex = 51
        Me._txtPosMom2a_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosMom2a_7, "The maximum positive moments in each span due to the Stage IIa design loads is gi" &
        "ven here")
        Me._txtPosMom2a_7.Visible = False
        Me._txtPosMom2a_6.AcceptsReturn = True
        Me._txtPosMom2a_6.BackColor = System.Drawing.Color.White
        Me._txtPosMom2a_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosMom2a_6.ForeColor = System.Drawing.Color.Black
        Me._txtPosMom2a_6.Location = New System.Drawing.Point(505, 246)
        Me._txtPosMom2a_6.MaxLength = 0
        Me._txtPosMom2a_6.Multiline = True
        Me._txtPosMom2a_6.Name = "_txtPosMom2a_6"
        Me._txtPosMom2a_6.ReadOnly = True
        Me._txtPosMom2a_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosMom2a_6.Size = New System.Drawing.Size(57, 19)
        Me._txtPosMom2a_6.TabIndex = 50
        Me._txtPosMom2a_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosMom2a_6, "The maximum positive moments in each span due to the Stage IIa design loads is gi" &
        "ven here")
        Me._txtPosMom2a_6.Visible = False
        Me._txtPosMom2a_5.AcceptsReturn = True
        Me._txtPosMom2a_5.BackColor = System.Drawing.Color.White
        Me._txtPosMom2a_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosMom2a_5.ForeColor = System.Drawing.Color.Black
        Me._txtPosMom2a_5.Location = New System.Drawing.Point(449, 246)
        Me._txtPosMom2a_5.MaxLength = 0
        Me._txtPosMom2a_5.Multiline = True
        Me._txtPosMom2a_5.Name = "_txtPosMom2a_5"
        Me._txtPosMom2a_5.ReadOnly = True
        Me._txtPosMom2a_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosMom2a_5.Size = New System.Drawing.Size(57, 19)
        Me._txtPosMom2a_5.TabIndex = 49
        Me._txtPosMom2a_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosMom2a_5, "The maximum positive moments in each span due to the Stage IIa design loads is gi" &
        "ven here")
        Me._txtPosMom2a_5.Visible = False
        Me._txtPosMom2a_4.AcceptsReturn = True
        Me._txtPosMom2a_4.BackColor = System.Drawing.Color.White
        Me._txtPosMom2a_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosMom2a_4.ForeColor = System.Drawing.Color.Black
        Me._txtPosMom2a_4.Location = New System.Drawing.Point(393, 246)
        Me._txtPosMom2a_4.MaxLength = 0
        Me._txtPosMom2a_4.Multiline = True
        Me._txtPosMom2a_4.Name = "_txtPosMom2a_4"
        Me._txtPosMom2a_4.ReadOnly = True
        Me._txtPosMom2a_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosMom2a_4.Size = New System.Drawing.Size(57, 19)
        Me._txtPosMom2a_4.TabIndex = 48
        Me._txtPosMom2a_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosMom2a_4, "The maximum positive moments in each span due to the Stage IIa design loads is gi" &
        "ven here")
        Me._txtPosMom2a_4.Visible = False
        Me._txtPosMom2a_3.AcceptsReturn = True
        Me._txtPosMom2a_3.BackColor = System.Drawing.Color.White
        Me._txtPosMom2a_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosMom2a_3.ForeColor = System.Drawing.Color.Black
        Me._txtPosMom2a_3.Location = New System.Drawing.Point(337, 246)
        Me._txtPosMom2a_3.MaxLength = 0
        Me._txtPosMom2a_3.Multiline = True
        Me._txtPosMom2a_3.Name = "_txtPosMom2a_3"
        Me._txtPosMom2a_3.ReadOnly = True
        Me._txtPosMom2a_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosMom2a_3.Size = New System.Drawing.Size(57, 19)
        Me._txtPosMom2a_3.TabIndex = 47
        Me._txtPosMom2a_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosMom2a_3, "The maximum positive moments in each span due to the Stage IIa design loads is gi" &
        "ven here")
        Me._txtPosMom2a_3.Visible = False
        Me._txtPosMom2a_2.AcceptsReturn = True
        Me._txtPosMom2a_2.BackColor = System.Drawing.Color.White
        Me._txtPosMom2a_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosMom2a_2.ForeColor = System.Drawing.Color.Black
        Me._txtPosMom2a_2.Location = New System.Drawing.Point(281, 246)
        Me._txtPosMom2a_2.MaxLength = 0
        Me._txtPosMom2a_2.Multiline = True
        Me._txtPosMom2a_2.Name = "_txtPosMom2a_2"
        Me._txtPosMom2a_2.ReadOnly = True
        Me._txtPosMom2a_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosMom2a_2.Size = New System.Drawing.Size(57, 19)
        Me._txtPosMom2a_2.TabIndex = 46
        Me._txtPosMom2a_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosMom2a_2, "The maximum positive moments in each span due to the Stage IIa design loads is gi" &
        "ven here")
        Me._txtPosMom2a_2.Visible = False
        Me._txtPosMom2a_1.AcceptsReturn = True
        Me._txtPosMom2a_1.BackColor = System.Drawing.Color.White
        Me._txtPosMom2a_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosMom2a_1.ForeColor = System.Drawing.Color.Black
        Me._txtPosMom2a_1.Location = New System.Drawing.Point(225, 246)
        Me._txtPosMom2a_1.MaxLength = 0
        Me._txtPosMom2a_1.Multiline = True
        Me._txtPosMom2a_1.Name = "_txtPosMom2a_1"
        Me._txtPosMom2a_1.ReadOnly = True
        Me._txtPosMom2a_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosMom2a_1.Size = New System.Drawing.Size(57, 19)
        Me._txtPosMom2a_1.TabIndex = 45
        Me._txtPosMom2a_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosMom2a_1, "The maximum positive moments in each span due to the Stage IIa design loads is gi" &
        "ven here")
        Me._txtPosMom1_10.AcceptsReturn = True
        Me._txtPosMom1_10.BackColor = System.Drawing.Color.White
        Me._txtPosMom1_10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosMom1_10.ForeColor = System.Drawing.Color.Black
        Me._txtPosMom1_10.Location = New System.Drawing.Point(729, 230)
        Me._txtPosMom1_10.MaxLength = 0
        Me._txtPosMom1_10.Multiline = True
        Me._txtPosMom1_10.Name = "_txtPosMom1_10"
        Me._txtPosMom1_10.ReadOnly = True
        Me._txtPosMom1_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosMom1_10.Size = New System.Drawing.Size(57, 19)
        Me._txtPosMom1_10.TabIndex = 44
        Me._txtPosMom1_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosMom1_10, "The maximum positive moments in each span due to the Stage I design loads is give" &
        "n here")
        Me._txtPosMom1_10.Visible = False
        Me._txtPosMom1_9.AcceptsReturn = True
        Me._txtPosMom1_9.BackColor = System.Drawing.Color.White
        Me._txtPosMom1_9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosMom1_9.ForeColor = System.Drawing.Color.Black
        Me._txtPosMom1_9.Location = New System.Drawing.Point(673, 230)
        Me._txtPosMom1_9.MaxLength = 0
        Me._txtPosMom1_9.Multiline = True
        Me._txtPosMom1_9.Name = "_txtPosMom1_9"
        Me._txtPosMom1_9.ReadOnly = True
        Me._txtPosMom1_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosMom1_9.Size = New System.Drawing.Size(57, 19)
        Me._txtPosMom1_9.TabIndex = 43
        Me._txtPosMom1_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosMom1_9, "The maximum positive moments in each span due to the Stage I design loads is give" &
        "n here")
        Me._txtPosMom1_9.Visible = False
        Me._txtPosMom1_8.AcceptsReturn = True
        Me._txtPosMom1_8.BackColor = System.Drawing.Color.White
        Me._txtPosMom1_8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosMom1_8.ForeColor = System.Drawing.Color.Black
        Me._txtPosMom1_8.Location = New System.Drawing.Point(617, 230)
        Me._txtPosMom1_8.MaxLength = 0
        Me._txtPosMom1_8.Multiline = True
        Me._txtPosMom1_8.Name = "_txtPosMom1_8"
        Me._txtPosMom1_8.ReadOnly = True
        Me._txtPosMom1_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosMom1_8.Size = New System.Drawing.Size(57, 19)
        Me._txtPosMom1_8.TabIndex = 42
        Me._txtPosMom1_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosMom1_8, "The maximum positive moments in each span due to the Stage I design loads is give" &
        "n here")
        Me._txtPosMom1_8.Visible = False
        Me._txtPosMom1_7.AcceptsReturn = True
        Me._txtPosMom1_7.BackColor = System.Drawing.Color.White
        Me._txtPosMom1_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosMom1_7.ForeColor = System.Drawing.Color.Black
        Me._txtPosMom1_7.Location = New System.Drawing.Point(561, 230)
        Me._txtPosMom1_7.MaxLength = 0
        Me._txtPosMom1_7.Multiline = True
        Me._txtPosMom1_7.Name = "_txtPosMom1_7"
        Me._txtPosMom1_7.ReadOnly = True
        Me._txtPosMom1_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosMom1_7.Size = New System.Drawing.Size(57, 19)
        Me._txtPosMom1_7.TabIndex = 41
        Me._txtPosMom1_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosMom1_7, "The maximum positive moments in each span due to the Stage I design loads is give" &
        "n here")
        Me._txtPosMom1_7.Visible = False
        Me._txtPosMom1_6.AcceptsReturn = True
        Me._txtPosMom1_6.BackColor = System.Drawing.Color.White
        Me._txtPosMom1_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosMom1_6.ForeColor = System.Drawing.Color.Black
        Me._txtPosMom1_6.Location = New System.Drawing.Point(505, 230)
        Me._txtPosMom1_6.MaxLength = 0
        Me._txtPosMom1_6.Multiline = True
        Me._txtPosMom1_6.Name = "_txtPosMom1_6"
        Me._txtPosMom1_6.ReadOnly = True
        Me._txtPosMom1_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosMom1_6.Size = New System.Drawing.Size(57, 19)
        Me._txtPosMom1_6.TabIndex = 40
        Me._txtPosMom1_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosMom1_6, "The maximum positive moments in each span due to the Stage I design loads is give" &
        "n here")
        Me._txtPosMom1_6.Visible = False
        Me._txtPosMom1_5.AcceptsReturn = True
        Me._txtPosMom1_5.BackColor = System.Drawing.Color.White
        Me._txtPosMom1_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosMom1_5.ForeColor = System.Drawing.Color.Black
        Me._txtPosMom1_5.Location = New System.Drawing.Point(449, 230)
        Me._txtPosMom1_5.MaxLength = 0
        Me._txtPosMom1_5.Multiline = True
        Me._txtPosMom1_5.Name = "_txtPosMom1_5"
        Me._txtPosMom1_5.ReadOnly = True
        Me._txtPosMom1_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosMom1_5.Size = New System.Drawing.Size(57, 19)
        Me._txtPosMom1_5.TabIndex = 39
        Me._txtPosMom1_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosMom1_5, "The maximum positive moments in each span due to the Stage I design loads is give" &
        "n here")
        Me._txtPosMom1_5.Visible = False
        Me._txtPosMom1_4.AcceptsReturn = True
        Me._txtPosMom1_4.BackColor = System.Drawing.Color.White
        Me._txtPosMom1_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosMom1_4.ForeColor = System.Drawing.Color.Black
        Me._txtPosMom1_4.Location = New System.Drawing.Point(393, 230)
        Me._txtPosMom1_4.MaxLength = 0
        Me._txtPosMom1_4.Multiline = True
        Me._txtPosMom1_4.Name = "_txtPosMom1_4"
        Me._txtPosMom1_4.ReadOnly = True
        Me._txtPosMom1_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosMom1_4.Size = New System.Drawing.Size(57, 19)
        Me._txtPosMom1_4.TabIndex = 38
        Me._txtPosMom1_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosMom1_4, "The maximum positive moments in each span due to the Stage I design loads is give" &
        "n here")
        Me._txtPosMom1_4.Visible = False
        Me._txtPosMom1_3.AcceptsReturn = True
        Me._txtPosMom1_3.BackColor = System.Drawing.Color.White
        Me._txtPosMom1_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosMom1_3.ForeColor = System.Drawing.Color.Black
        Me._txtPosMom1_3.Location = New System.Drawing.Point(337, 230)
        Me._txtPosMom1_3.MaxLength = 0
        Me._txtPosMom1_3.Multiline = True
        Me._txtPosMom1_3.Name = "_txtPosMom1_3"
        Me._txtPosMom1_3.ReadOnly = True
        Me._txtPosMom1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosMom1_3.Size = New System.Drawing.Size(57, 19)
        Me._txtPosMom1_3.TabIndex = 37
        Me._txtPosMom1_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosMom1_3, "The maximum positive moments in each span due to the Stage I design loads is give" &
        "n here")
        Me._txtPosMom1_3.Visible = False
        Me._txtPosMom1_2.AcceptsReturn = True
        Me._txtPosMom1_2.BackColor = System.Drawing.Color.White
        Me._txtPosMom1_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosMom1_2.ForeColor = System.Drawing.Color.Black
        Me._txtPosMom1_2.Location = New System.Drawing.Point(281, 230)
        Me._txtPosMom1_2.MaxLength = 0
        Me._txtPosMom1_2.Multiline = True
        Me._txtPosMom1_2.Name = "_txtPosMom1_2"
        Me._txtPosMom1_2.ReadOnly = True
        Me._txtPosMom1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosMom1_2.Size = New System.Drawing.Size(57, 19)
        Me._txtPosMom1_2.TabIndex = 36
        Me._txtPosMom1_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosMom1_2, "The maximum positive moments in each span due to the Stage I design loads is give" &
        "n here")
        Me._txtPosMom1_2.Visible = False
        Me._txtPosMom1_1.AcceptsReturn = True
        Me._txtPosMom1_1.BackColor = System.Drawing.Color.White
        Me._txtPosMom1_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosMom1_1.ForeColor = System.Drawing.Color.Black
        Me._txtPosMom1_1.Location = New System.Drawing.Point(225, 230)
        Me._txtPosMom1_1.MaxLength = 0
        Me._txtPosMom1_1.Multiline = True
        Me._txtPosMom1_1.Name = "_txtPosMom1_1"
        Me._txtPosMom1_1.ReadOnly = True
        Me._txtPosMom1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosMom1_1.Size = New System.Drawing.Size(57, 19)
        Me._txtPosMom1_1.TabIndex = 35
        Me._txtPosMom1_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosMom1_1, "The maximum positive moments in each span due to the Stage I design loads is give" &
        "n here")
        Me._txtAllowDef_10.AcceptsReturn = True
        Me._txtAllowDef_10.BackColor = System.Drawing.Color.White
        Me._txtAllowDef_10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtAllowDef_10.ForeColor = System.Drawing.Color.Black
        Me._txtAllowDef_10.Location = New System.Drawing.Point(731, 186)
        Me._txtAllowDef_10.MaxLength = 0
        Me._txtAllowDef_10.Multiline = True
        Me._txtAllowDef_10.Name = "_txtAllowDef_10"
        Me._txtAllowDef_10.ReadOnly = True
        Me._txtAllowDef_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtAllowDef_10.Size = New System.Drawing.Size(57, 19)
        Me._txtAllowDef_10.TabIndex = 31
        Me._txtAllowDef_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtAllowDef_10, "Gives the calculated deflection limit or maximum allowed deflection value.")
        Me._txtAllowDef_10.Visible = False
        Me._txtAllowDef_9.AcceptsReturn = True
        Me._txtAllowDef_9.BackColor = System.Drawing.Color.White
        Me._txtAllowDef_9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtAllowDef_9.ForeColor = System.Drawing.Color.Black
        Me._txtAllowDef_9.Location = New System.Drawing.Point(675, 186)
        Me._txtAllowDef_9.MaxLength = 0
        Me._txtAllowDef_9.Multiline = True
        Me._txtAllowDef_9.Name = "_txtAllowDef_9"
        Me._txtAllowDef_9.ReadOnly = True
        Me._txtAllowDef_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtAllowDef_9.Size = New System.Drawing.Size(57, 19)
        Me._txtAllowDef_9.TabIndex = 30
        Me._txtAllowDef_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtAllowDef_9, "Gives the calculated deflection limit or maximum allowed deflection value.")
        Me._txtAllowDef_9.Visible = False
        Me._txtAllowDef_8.AcceptsReturn = True
        Me._txtAllowDef_8.BackColor = System.Drawing.Color.White
        Me._txtAllowDef_8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtAllowDef_8.ForeColor = System.Drawing.Color.Black
        Me._txtAllowDef_8.Location = New System.Drawing.Point(619, 186)
        Me._txtAllowDef_8.MaxLength = 0
        Me._txtAllowDef_8.Multiline = True
        Me._txtAllowDef_8.Name = "_txtAllowDef_8"
        Me._txtAllowDef_8.ReadOnly = True
        Me._txtAllowDef_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtAllowDef_8.Size = New System.Drawing.Size(57, 19)
        Me._txtAllowDef_8.TabIndex = 29
        Me._txtAllowDef_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtAllowDef_8, "Gives the calculated deflection limit or maximum allowed deflection value.")
        Me._txtAllowDef_8.Visible = False
        Me._txtAllowDef_7.AcceptsReturn = True
        Me._txtAllowDef_7.BackColor = System.Drawing.Color.White
        Me._txtAllowDef_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtAllowDef_7.ForeColor = System.Drawing.Color.Black
        Me._txtAllowDef_7.Location = New System.Drawing.Point(563, 186)
        Me._txtAllowDef_7.MaxLength = 0
        Me._txtAllowDef_7.Multiline = True
        Me._txtAllowDef_7.Name = "_txtAllowDef_7"
        Me._txtAllowDef_7.ReadOnly = True
        Me._txtAllowDef_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtAllowDef_7.Size = New System.Drawing.Size(57, 19)
        Me._txtAllowDef_7.TabIndex = 28
        Me._txtAllowDef_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtAllowDef_7, "Gives the calculated deflection limit or maximum allowed deflection value.")
        Me._txtAllowDef_7.Visible = False
        Me._txtAllowDef_6.AcceptsReturn = True
        Me._txtAllowDef_6.BackColor = System.Drawing.Color.White
        Me._txtAllowDef_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtAllowDef_6.ForeColor = System.Drawing.Color.Black
        Me._txtAllowDef_6.Location = New System.Drawing.Point(507, 186)
        Me._txtAllowDef_6.MaxLength = 0
        Me._txtAllowDef_6.Multiline = True
        Me._txtAllowDef_6.Name = "_txtAllowDef_6"
        Me._txtAllowDef_6.ReadOnly = True
        Me._txtAllowDef_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtAllowDef_6.Size = New System.Drawing.Size(57, 19)
        Me._txtAllowDef_6.TabIndex = 27
        Me._txtAllowDef_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtAllowDef_6, "Gives the calculated deflection limit or maximum allowed deflection value.")
        Me._txtAllowDef_6.Visible = False
        Me._txtAllowDef_5.AcceptsReturn = True
        Me._txtAllowDef_5.BackColor = System.Drawing.Color.White
        Me._txtAllowDef_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtAllowDef_5.ForeColor = System.Drawing.Color.Black
        Me._txtAllowDef_5.Location = New System.Drawing.Point(451, 186)
        Me._txtAllowDef_5.MaxLength = 0
        Me._txtAllowDef_5.Multiline = True
        Me._txtAllowDef_5.Name = "_txtAllowDef_5"
        Me._txtAllowDef_5.ReadOnly = True
        Me._txtAllowDef_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtAllowDef_5.Size = New System.Drawing.Size(57, 19)
        Me._txtAllowDef_5.TabIndex = 26
        Me._txtAllowDef_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtAllowDef_5, "Gives the calculated deflection limit or maximum allowed deflection value.")
        Me._txtAllowDef_5.Visible = False
        Me._txtAllowDef_4.AcceptsReturn = True
        Me._txtAllowDef_4.BackColor = System.Drawing.Color.White
        Me._txtAllowDef_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtAllowDef_4.ForeColor = System.Drawing.Color.Black
        Me._txtAllowDef_4.Location = New System.Drawing.Point(395, 186)
        Me._txtAllowDef_4.MaxLength = 0
        Me._txtAllowDef_4.Multiline = True
        Me._txtAllowDef_4.Name = "_txtAllowDef_4"
        Me._txtAllowDef_4.ReadOnly = True
        Me._txtAllowDef_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtAllowDef_4.Size = New System.Drawing.Size(57, 19)
        Me._txtAllowDef_4.TabIndex = 25
        Me._txtAllowDef_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtAllowDef_4, "Gives the calculated deflection limit or maximum allowed deflection value.")
        Me._txtAllowDef_4.Visible = False
        Me._txtAllowDef_3.AcceptsReturn = True
        Me._txtAllowDef_3.BackColor = System.Drawing.Color.White
        Me._txtAllowDef_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtAllowDef_3.ForeColor = System.Drawing.Color.Black
        Me._txtAllowDef_3.Location = New System.Drawing.Point(339, 186)
        Me._txtAllowDef_3.MaxLength = 0
        Me._txtAllowDef_3.Multiline = True
        Me._txtAllowDef_3.Name = "_txtAllowDef_3"
        Me._txtAllowDef_3.ReadOnly = True
        Me._txtAllowDef_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtAllowDef_3.Size = New System.Drawing.Size(57, 19)
        Me._txtAllowDef_3.TabIndex = 24
        Me._txtAllowDef_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtAllowDef_3, "Gives the calculated deflection limit or maximum allowed deflection value.")
        Me._txtAllowDef_3.Visible = False
        Me._txtAllowDef_2.AcceptsReturn = True
        Me._txtAllowDef_2.BackColor = System.Drawing.Color.White
        Me._txtAllowDef_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtAllowDef_2.ForeColor = System.Drawing.Color.Black
        Me._txtAllowDef_2.Location = New System.Drawing.Point(283, 186)
        Me._txtAllowDef_2.MaxLength = 0
        Me._txtAllowDef_2.Multiline = True
        Me._txtAllowDef_2.Name = "_txtAllowDef_2"
        Me._txtAllowDef_2.ReadOnly = True
        Me._txtAllowDef_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtAllowDef_2.Size = New System.Drawing.Size(57, 19)
        Me._txtAllowDef_2.TabIndex = 23
        Me._txtAllowDef_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtAllowDef_2, "Gives the calculated deflection limit or maximum allowed deflection value.")
        Me._txtAllowDef_2.Visible = False
        Me._txtAllowDef_1.AcceptsReturn = True
        Me._txtAllowDef_1.BackColor = System.Drawing.Color.White
        Me._txtAllowDef_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtAllowDef_1.ForeColor = System.Drawing.Color.Black
        Me._txtAllowDef_1.Location = New System.Drawing.Point(227, 186)
        Me._txtAllowDef_1.MaxLength = 0
        Me._txtAllowDef_1.Multiline = True
        Me._txtAllowDef_1.Name = "_txtAllowDef_1"
        Me._txtAllowDef_1.ReadOnly = True
        Me._txtAllowDef_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtAllowDef_1.Size = New System.Drawing.Size(57, 19)
        Me._txtAllowDef_1.TabIndex = 22
        Me._txtAllowDef_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtAllowDef_1, "Gives the calculated deflection limit or maximum allowed deflection value.")
        Me._txtDef_10.AcceptsReturn = True
        Me._txtDef_10.BackColor = System.Drawing.Color.White
        Me._txtDef_10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtDef_10.ForeColor = System.Drawing.Color.Black
        Me._txtDef_10.Location = New System.Drawing.Point(731, 170)
        Me._txtDef_10.MaxLength = 0
        Me._txtDef_10.Multiline = True
        Me._txtDef_10.Name = "_txtDef_10"
        Me._txtDef_10.ReadOnly = True
        Me._txtDef_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtDef_10.Size = New System.Drawing.Size(57, 19)
        Me._txtDef_10.TabIndex = 21
        Me._txtDef_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtDef_10, "Gives the calculated value of the deflection of JalroLia ribs.")
        Me._txtDef_10.Visible = False
        Me._txtDef_9.AcceptsReturn = True
        Me._txtDef_9.BackColor = System.Drawing.Color.White
        Me._txtDef_9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtDef_9.ForeColor = System.Drawing.Color.Black
        Me._txtDef_9.Location = New System.Drawing.Point(675, 170)
        Me._txtDef_9.MaxLength = 0
        Me._txtDef_9.Multiline = True
        Me._txtDef_9.Name = "_txtDef_9"
        Me._txtDef_9.ReadOnly = True
        Me._txtDef_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtDef_9.Size = New System.Drawing.Size(57, 19)
        Me._txtDef_9.TabIndex = 20
        Me._txtDef_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtDef_9, "Gives the calculated value of the deflection of JalroLia ribs.")
        Me._txtDef_9.Visible = False
        Me._txtDef_8.AcceptsReturn = True
        Me._txtDef_8.BackColor = System.Drawing.Color.White
        Me._txtDef_8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtDef_8.ForeColor = System.Drawing.Color.Black
        Me._txtDef_8.Location = New System.Drawing.Point(619, 170)
        Me._txtDef_8.MaxLength = 0
        Me._txtDef_8.Multiline = True
        Me._txtDef_8.Name = "_txtDef_8"
        Me._txtDef_8.ReadOnly = True
        Me._txtDef_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtDef_8.Size = New System.Drawing.Size(57, 19)
        Me._txtDef_8.TabIndex = 19
        Me._txtDef_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtDef_8, "Gives the calculated value of the deflection of JalroLia ribs.")
        Me._txtDef_8.Visible = False
        Me._txtDef_7.AcceptsReturn = True
        Me._txtDef_7.BackColor = System.Drawing.Color.White
        Me._txtDef_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtDef_7.ForeColor = System.Drawing.Color.Black
        Me._txtDef_7.Location = New System.Drawing.Point(563, 170)
        Me._txtDef_7.MaxLength = 0
        Me._txtDef_7.Multiline = True
        Me._txtDef_7.Name = "_txtDef_7"
        Me._txtDef_7.ReadOnly = True
        Me._txtDef_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtDef_7.Size = New System.Drawing.Size(57, 19)
        Me._txtDef_7.TabIndex = 18
        Me._txtDef_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtDef_7, "Gives the calculated value of the deflection of JalroLia ribs.")
        Me._txtDef_7.Visible = False
        Me._txtDef_6.AcceptsReturn = True
        Me._txtDef_6.BackColor = System.Drawing.Color.White
        Me._txtDef_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtDef_6.ForeColor = System.Drawing.Color.Black
        Me._txtDef_6.Location = New System.Drawing.Point(507, 170)
        Me._txtDef_6.MaxLength = 0
        Me._txtDef_6.Multiline = True
        Me._txtDef_6.Name = "_txtDef_6"
        Me._txtDef_6.ReadOnly = True
        Me._txtDef_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtDef_6.Size = New System.Drawing.Size(57, 19)
        Me._txtDef_6.TabIndex = 17
        Me._txtDef_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtDef_6, "Gives the calculated value of the deflection of JalroLia ribs.")
        Me._txtDef_6.Visible = False
        Me._txtDef_5.AcceptsReturn = True
        Me._txtDef_5.BackColor = System.Drawing.Color.White
        Me._txtDef_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtDef_5.ForeColor = System.Drawing.Color.Black
        Me._txtDef_5.Location = New System.Drawing.Point(451, 170)
        Me._txtDef_5.MaxLength = 0
        Me._txtDef_5.Multiline = True
        Me._txtDef_5.Name = "_txtDef_5"
        Me._txtDef_5.ReadOnly = True
        Me._txtDef_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtDef_5.Size = New System.Drawing.Size(57, 19)
        Me._txtDef_5.TabIndex = 16
        Me._txtDef_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtDef_5, "Gives the calculated value of the deflection of JalroLia ribs.")
        Me._txtDef_5.Visible = False
        Me._txtDef_4.AcceptsReturn = True
        Me._txtDef_4.BackColor = System.Drawing.Color.White
        Me._txtDef_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtDef_4.ForeColor = System.Drawing.Color.Black
        Me._txtDef_4.Location = New System.Drawing.Point(395, 170)
        Me._txtDef_4.MaxLength = 0
        Me._txtDef_4.Multiline = True
        Me._txtDef_4.Name = "_txtDef_4"
        Me._txtDef_4.ReadOnly = True
        Me._txtDef_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtDef_4.Size = New System.Drawing.Size(57, 19)
        Me._txtDef_4.TabIndex = 15
        Me._txtDef_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtDef_4, "Gives the calculated value of the deflection of JalroLia ribs.")
        Me._txtDef_4.Visible = False
        Me._txtDef_3.AcceptsReturn = True
        Me._txtDef_3.BackColor = System.Drawing.Color.White
        Me._txtDef_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtDef_3.ForeColor = System.Drawing.Color.Black
        Me._txtDef_3.Location = New System.Drawing.Point(339, 170)
        Me._txtDef_3.MaxLength = 0
        Me._txtDef_3.Multiline = True
        Me._txtDef_3.Name = "_txtDef_3"
        Me._txtDef_3.ReadOnly = True
        Me._txtDef_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtDef_3.Size = New System.Drawing.Size(57, 19)
        Me._txtDef_3.TabIndex = 14
        Me._txtDef_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtDef_3, "Gives the calculated value of the deflection of JalroLia ribs.")
        Me._txtDef_3.Visible = False
        Me._txtDef_2.AcceptsReturn = True
        Me._txtDef_2.BackColor = System.Drawing.Color.White
        Me._txtDef_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtDef_2.ForeColor = System.Drawing.Color.Black
        Me._txtDef_2.Location = New System.Drawing.Point(283, 170)
        Me._txtDef_2.MaxLength = 0
        Me._txtDef_2.Multiline = True
        Me._txtDef_2.Name = "_txtDef_2"
        Me._txtDef_2.ReadOnly = True
        Me._txtDef_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtDef_2.Size = New System.Drawing.Size(57, 19)
        Me._txtDef_2.TabIndex = 13
        Me._txtDef_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtDef_2, "Gives the calculated value of the deflection of JalroLia ribs.")
        Me._txtDef_2.Visible = False
        Me._txtDef_1.AcceptsReturn = True
        Me._txtDef_1.BackColor = System.Drawing.Color.White
        Me._txtDef_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtDef_1.ForeColor = System.Drawing.Color.Black
        Me._txtDef_1.Location = New System.Drawing.Point(227, 170)
        Me._txtDef_1.MaxLength = 0
        Me._txtDef_1.Multiline = True
        Me._txtDef_1.Name = "_txtDef_1"
        Me._txtDef_1.ReadOnly = True
        Me._txtDef_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtDef_1.Size = New System.Drawing.Size(57, 19)
        Me._txtDef_1.TabIndex = 12
        Me._txtDef_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtDef_1, "Gives the calculated value of the deflection of JalroLia ribs.")
        Me.lblShear2b.BackColor = System.Drawing.Color.Transparent
        Me.lblShear2b.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblShear2b.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblShear2b.ForeColor = System.Drawing.Color.Black
        Me.lblShear2b.Location = New System.Drawing.Point(8, 629)
        Me.lblShear2b.Name = "lblShear2b"
        Me.lblShear2b.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblShear2b.Size = New System.Drawing.Size(193, 19)
        Me.lblShear2b.TabIndex = 209
        Me.lblShear2b.Text = "Max Support Shear (kN) - Stg IIb"
        Me.ToolTip1.SetToolTip(Me.lblShear2b, "The maximum support shear due to Stage IIb design loads is given here.")
        Me.lblShear2a.BackColor = System.Drawing.Color.Transparent
        Me.lblShear2a.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblShear2a.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblShear2a.ForeColor = System.Drawing.Color.Black
        Me.lblShear2a.Location = New System.Drawing.Point(8, 613)
        Me.lblShear2a.Name = "lblShear2a"
        Me.lblShear2a.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblShear2a.Size = New System.Drawing.Size(193, 19)
        Me.lblShear2a.TabIndex = 143
        Me.lblShear2a.Text = "Max Support Shear (kN) - Stg IIa"
        Me.ToolTip1.SetToolTip(Me.lblShear2a, "The maximum support shear due to Stage IIa design loads is given here.")
        Me.lblShear.BackColor = System.Drawing.Color.Transparent
        Me.lblShear.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblShear.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblShear.ForeColor = System.Drawing.Color.Black
        Me.lblShear.Location = New System.Drawing.Point(8, 597)
        Me.lblShear.Name = "lblShear"
        Me.lblShear.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblShear.Size = New System.Drawing.Size(193, 19)
        Me.lblShear.TabIndex = 62
        Me.lblShear.Text = "Max Support Shear (kN) - Stg I"
        Me.ToolTip1.SetToolTip(Me.lblShear, "The maximum support shear due to Stage I design loads is given here.")
        Me.lblMaxReac.BackColor = System.Drawing.Color.Transparent
        Me.lblMaxReac.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMaxReac.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMaxReac.ForeColor = System.Drawing.Color.Black
        Me.lblMaxReac.Location = New System.Drawing.Point(8, 471)
        Me.lblMaxReac.Name = "lblMaxReac"
        Me.lblMaxReac.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMaxReac.Size = New System.Drawing.Size(193, 19)
        Me.lblMaxReac.TabIndex = 61
        Me.lblMaxReac.Text = "Support Reaction Capacity (kN)"
        Me.ToolTip1.SetToolTip(Me.lblMaxReac, "The maximum reaction capacity based on bearing width is given here.")
        Me.lblReac2b.BackColor = System.Drawing.Color.Transparent
        Me.lblReac2b.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblReac2b.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblReac2b.ForeColor = System.Drawing.Color.Black
        Me.lblReac2b.Location = New System.Drawing.Point(8, 455)
        Me.lblReac2b.Name = "lblReac2b"
        Me.lblReac2b.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblReac2b.Size = New System.Drawing.Size(193, 19)
        Me.lblReac2b.TabIndex = 60
        Me.lblReac2b.Text = "Max Support Reaction (kN) - Stg IIb"
        Me.ToolTip1.SetToolTip(Me.lblReac2b, "The value of the moment and reaction interaction constant is given here.")
        Me.lblReac2a.BackColor = System.Drawing.Color.Transparent
        Me.lblReac2a.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblReac2a.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblReac2a.ForeColor = System.Drawing.Color.Black
        Me.lblReac2a.Location = New System.Drawing.Point(8, 439)
        Me.lblReac2a.Name = "lblReac2a"
        Me.lblReac2a.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblReac2a.Size = New System.Drawing.Size(193, 19)
        Me.lblReac2a.TabIndex = 59
        Me.lblReac2a.Text = "Max Support Reaction (kN) - Stg IIa"
        Me.ToolTip1.SetToolTip(Me.lblReac2a, "The maximum reaction capacity based on bearing width is given here.")
        Me.lblReac.BackColor = System.Drawing.Color.Transparent
        Me.lblReac.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblReac.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblReac.ForeColor = System.Drawing.Color.Black
        Me.lblReac.Location = New System.Drawing.Point(8, 423)
        Me.lblReac.Name = "lblReac"
        Me.lblReac.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblReac.Size = New System.Drawing.Size(193, 19)
        Me.lblReac.TabIndex = 58
        Me.lblReac.Text = "Max Support Reaction (kN) - Stg I" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.ToolTip1.SetToolTip(Me.lblReac, "The maximum support reaction due to Stage I design loads is given here.")
        Me.lblNegMom2a.BackColor = System.Drawing.Color.Transparent
        Me.lblNegMom2a.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblNegMom2a.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNegMom2a.ForeColor = System.Drawing.Color.Black
        Me.lblNegMom2a.Location = New System.Drawing.Point(8, 349)
        Me.lblNegMom2a.Name = "lblNegMom2a"
        Me.lblNegMom2a.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNegMom2a.Size = New System.Drawing.Size(193, 19)
        Me.lblNegMom2a.TabIndex = 57
        Me.lblNegMom2a.Text = "Max Negative Moment (kNm) - Stg IIa"
        Me.ToolTip1.SetToolTip(Me.lblNegMom2a, "The maximum negative moment at supports due to Stage IIa design loads is given he" &
        "re.")
        Me.lblNegMom.BackColor = System.Drawing.Color.Transparent
        Me.lblNegMom.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblNegMom.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNegMom.ForeColor = System.Drawing.Color.Black
        Me.lblNegMom.Location = New System.Drawing.Point(8, 333)
        Me.lblNegMom.Name = "lblNegMom"
        Me.lblNegMom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNegMom.Size = New System.Drawing.Size(193, 19)
        Me.lblNegMom.TabIndex = 56
        Me.lblNegMom.Text = "Max Negative Moment (kNm) - Stg I" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.ToolTip1.SetToolTip(Me.lblNegMom, "The maximum negative moment at supports due to Stage I design loads is given here" &
        ".")
        Me.lblPosMom2a.BackColor = System.Drawing.Color.Transparent
        Me.lblPosMom2a.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPosMom2a.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPosMom2a.ForeColor = System.Drawing.Color.Black
        Me.lblPosMom2a.Location = New System.Drawing.Point(8, 246)
        Me.lblPosMom2a.Name = "lblPosMom2a"
        Me.lblPosMom2a.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPosMom2a.Size = New System.Drawing.Size(218, 19)
        Me.lblPosMom2a.TabIndex = 34
        Me.lblPosMom2a.Text = "Max Positive Moment (kNm) - Stg IIa"
        Me.ToolTip1.SetToolTip(Me.lblPosMom2a, "The maximum positive moments in each span due to the Stage IIa design loads is gi" &
        "ven here")
        Me.lblPosMom1.BackColor = System.Drawing.Color.Transparent
        Me.lblPosMom1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPosMom1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPosMom1.ForeColor = System.Drawing.Color.Black
        Me.lblPosMom1.Location = New System.Drawing.Point(8, 230)
        Me.lblPosMom1.Name = "lblPosMom1"
        Me.lblPosMom1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPosMom1.Size = New System.Drawing.Size(218, 19)
        Me.lblPosMom1.TabIndex = 33
        Me.lblPosMom1.Text = "Max Positive Moment (kNm) - Stg I"
        Me.ToolTip1.SetToolTip(Me.lblPosMom1, "The maximum positive moments in each span due to the Stage I design loads is give" &
        "n here")
        Me.lblAllowDef.BackColor = System.Drawing.Color.Transparent
        Me.lblAllowDef.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblAllowDef.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAllowDef.ForeColor = System.Drawing.Color.Black
        Me.lblAllowDef.Location = New System.Drawing.Point(10, 186)
        Me.lblAllowDef.Name = "lblAllowDef"
        Me.lblAllowDef.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAllowDef.Size = New System.Drawing.Size(220, 19)
        Me.lblAllowDef.TabIndex = 11
        Me.lblAllowDef.Text = "Allowable Deflection (mm)"
        Me.ToolTip1.SetToolTip(Me.lblAllowDef, "Gives the calculated deflection limit or maximum allowed deflection value.")
        Me.lblDef.BackColor = System.Drawing.Color.Transparent
        Me.lblDef.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDef.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDef.ForeColor = System.Drawing.Color.Black
        Me.lblDef.Location = New System.Drawing.Point(10, 170)
        Me.lblDef.Name = "lblDef"
        Me.lblDef.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDef.Size = New System.Drawing.Size(220, 19)
        Me.lblDef.TabIndex = 10
        Me.lblDef.Text = "Rib Deflection (mm)"
        Me.ToolTip1.SetToolTip(Me.lblDef, "Gives the calculated value of the deflection of JalroLia ribs.")
        Me._txtPosMom2b_10.AcceptsReturn = True
        Me._txtPosMom2b_10.BackColor = System.Drawing.Color.White
        Me._txtPosMom2b_10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosMom2b_10.ForeColor = System.Drawing.Color.Black
        Me._txtPosMom2b_10.Location = New System.Drawing.Point(729, 262)
        Me._txtPosMom2b_10.MaxLength = 0
        Me._txtPosMom2b_10.Multiline = True
        Me._txtPosMom2b_10.Name = "_txtPosMom2b_10"
        Me._txtPosMom2b_10.ReadOnly = True
        Me._txtPosMom2b_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosMom2b_10.Size = New System.Drawing.Size(57, 19)
        Me._txtPosMom2b_10.TabIndex = 451
        Me._txtPosMom2b_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosMom2b_10, "The maximum positive moments in each span due to the Stage IIb design loads is gi" &
        "ven here")
        Me._txtPosMom2b_10.Visible = False
        Me._txtPosMom2b_9.AcceptsReturn = True
        Me._txtPosMom2b_9.BackColor = System.Drawing.Color.White
        Me._txtPosMom2b_9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosMom2b_9.ForeColor = System.Drawing.Color.Black
        Me._txtPosMom2b_9.Location = New System.Drawing.Point(673, 262)
        Me._txtPosMom2b_9.MaxLength = 0
        Me._txtPosMom2b_9.Multiline = True
        Me._txtPosMom2b_9.Name = "_txtPosMom2b_9"
        Me._txtPosMom2b_9.ReadOnly = True
        Me._txtPosMom2b_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosMom2b_9.Size = New System.Drawing.Size(57, 19)
        Me._txtPosMom2b_9.TabIndex = 450
        Me._txtPosMom2b_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosMom2b_9, "The maximum positive moments in each span due to the Stage IIb design loads is gi" &
        "ven here")
        Me._txtPosMom2b_9.Visible = False
        Me._txtPosMom2b_8.AcceptsReturn = True
        Me._txtPosMom2b_8.BackColor = System.Drawing.Color.White
        Me._txtPosMom2b_8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosMom2b_8.ForeColor = System.Drawing.Color.Black
        Me._txtPosMom2b_8.Location = New System.Drawing.Point(617, 262)
        Me._txtPosMom2b_8.MaxLength = 0
        Me._txtPosMom2b_8.Multiline = True
        Me._txtPosMom2b_8.Name = "_txtPosMom2b_8"
        Me._txtPosMom2b_8.ReadOnly = True
        Me._txtPosMom2b_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosMom2b_8.Size = New System.Drawing.Size(57, 19)
        Me._txtPosMom2b_8.TabIndex = 449
        Me._txtPosMom2b_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosMom2b_8, "The maximum positive moments in each span due to the Stage IIb design loads is gi" &
        "ven here")
        Me._txtPosMom2b_8.Visible = False
        Me._txtPosMom2b_7.AcceptsReturn = True
        Me._txtPosMom2b_7.BackColor = System.Drawing.Color.White
        Me._txtPosMom2b_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosMom2b_7.ForeColor = System.Drawing.Color.Black
        Me._txtPosMom2b_7.Location = New System.Drawing.Point(561, 262)
        Me._txtPosMom2b_7.MaxLength = 0
        Me._txtPosMom2b_7.Multiline = True
        Me._txtPosMom2b_7.Name = "_txtPosMom2b_7"
        Me._txtPosMom2b_7.ReadOnly = True
        Me._txtPosMom2b_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPosMom2b_7.Size = New System.Drawing.Size(57, 19)
        Me._txtPosMom2b_7.TabIndex = 448
        Me._txtPosMom2b_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtPosMom2b_7, "The maximum positive moments in each span due to the Stage IIb design loads is gi" &
        "ven here")
        Me._txtPosMom2b_7.Visible = False
        Me._txtPosMom2b_6.AcceptsReturn = True
        Me._txtPosMom2b_6.BackColor = System.Drawing.Color.White
        Me._txtPosMom2b_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPosMom2b_6.ForeColor = System.Drawing.Color.Black
        Me._txtPosMom2b_6.Location = New System.Drawing.Point(505, 262)
    End Sub
End Class
