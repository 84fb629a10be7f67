Partial Class ReoInput
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ReoInput))
		Me._txtNegReoArea_8.TabIndex = 24
		Me._txtNegReoArea_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me._txtNegReoArea_8, "Enter the area of negative reinforcement at each support in mm2 per metre width. L" &
        "eave boxes blank if area must be calculated and is not being checked.")
		Me._txtNegReoArea_8.Visible = False
		Me._txtNegReoArea_7.AcceptsReturn = True
		Me._txtNegReoArea_7.BackColor = System.Drawing.Color.DimGray
		Me._txtNegReoArea_7.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtNegReoArea_7.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtNegReoArea_7.ForeColor = System.Drawing.Color.White
		Me._txtNegReoArea_7.Location = New System.Drawing.Point(504, 165)
		Me._txtNegReoArea_7.MaxLength = 0
		Me._txtNegReoArea_7.Multiline = True
		Me._txtNegReoArea_7.Name = "_txtNegReoArea_7"
		Me._txtNegReoArea_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtNegReoArea_7.Size = New System.Drawing.Size(57, 18)
		Me._txtNegReoArea_7.TabIndex = 23
		Me._txtNegReoArea_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me._txtNegReoArea_7, "Enter the area of negative reinforcement at each support in mm2 per metre width. L" &
        "eave boxes blank if area must be calculated and is not being checked.")
		Me._txtNegReoArea_7.Visible = False
		Me._txtNegReoArea_6.AcceptsReturn = True
		Me._txtNegReoArea_6.BackColor = System.Drawing.Color.DimGray
		Me._txtNegReoArea_6.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtNegReoArea_6.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtNegReoArea_6.ForeColor = System.Drawing.Color.White
		Me._txtNegReoArea_6.Location = New System.Drawing.Point(448, 165)
		Me._txtNegReoArea_6.MaxLength = 0
		Me._txtNegReoArea_6.Multiline = True
		Me._txtNegReoArea_6.Name = "_txtNegReoArea_6"
		Me._txtNegReoArea_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtNegReoArea_6.Size = New System.Drawing.Size(57, 18)
		Me._txtNegReoArea_6.TabIndex = 22
		Me._txtNegReoArea_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me._txtNegReoArea_6, "Enter the area of negative reinforcement at each support in mm2 per metre width. L" &
        "eave boxes blank if area must be calculated and is not being checked.")
		Me._txtNegReoArea_6.Visible = False
		Me._txtNegReoArea_5.AcceptsReturn = True
		Me._txtNegReoArea_5.BackColor = System.Drawing.Color.DimGray
		Me._txtNegReoArea_5.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtNegReoArea_5.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtNegReoArea_5.ForeColor = System.Drawing.Color.White
		Me._txtNegReoArea_5.Location = New System.Drawing.Point(392, 165)
		Me._txtNegReoArea_5.MaxLength = 0
		Me._txtNegReoArea_5.Multiline = True
		Me._txtNegReoArea_5.Name = "_txtNegReoArea_5"
		Me._txtNegReoArea_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtNegReoArea_5.Size = New System.Drawing.Size(57, 18)
		Me._txtNegReoArea_5.TabIndex = 21
		Me._txtNegReoArea_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me._txtNegReoArea_5, "Enter the area of negative reinforcement at each support in mm2 per metre width. L" &
        "eave boxes blank if area must be calculated and is not being checked.")
		Me._txtNegReoArea_5.Visible = False
		Me._txtNegReoArea_4.AcceptsReturn = True
		Me._txtNegReoArea_4.BackColor = System.Drawing.Color.DimGray
		Me._txtNegReoArea_4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtNegReoArea_4.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtNegReoArea_4.ForeColor = System.Drawing.Color.White
		Me._txtNegReoArea_4.Location = New System.Drawing.Point(336, 165)
		Me._txtNegReoArea_4.MaxLength = 0
		Me._txtNegReoArea_4.Multiline = True
		Me._txtNegReoArea_4.Name = "_txtNegReoArea_4"
		Me._txtNegReoArea_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtNegReoArea_4.Size = New System.Drawing.Size(57, 18)
		Me._txtNegReoArea_4.TabIndex = 20
		Me._txtNegReoArea_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me._txtNegReoArea_4, "Enter the area of negative reinforcement at each support in mm2 per metre width. L" &
        "eave boxes blank if area must be calculated and is not being checked.")
		Me._txtNegReoArea_4.Visible = False
		Me._txtNegReoArea_3.AcceptsReturn = True
		Me._txtNegReoArea_3.BackColor = System.Drawing.Color.DimGray
		Me._txtNegReoArea_3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtNegReoArea_3.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtNegReoArea_3.ForeColor = System.Drawing.Color.White
		Me._txtNegReoArea_3.Location = New System.Drawing.Point(280, 165)
		Me._txtNegReoArea_3.MaxLength = 0
		Me._txtNegReoArea_3.Multiline = True
		Me._txtNegReoArea_3.Name = "_txtNegReoArea_3"
		Me._txtNegReoArea_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtNegReoArea_3.Size = New System.Drawing.Size(57, 18)
		Me._txtNegReoArea_3.TabIndex = 19
		Me._txtNegReoArea_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me._txtNegReoArea_3, "Enter the area of negative reinforcement at each support in mm2 per metre width. L" &
        "eave boxes blank if area must be calculated and is not being checked.")
		Me._txtNegReoArea_3.Visible = False
		Me._txtNegReoArea_2.AcceptsReturn = True
		Me._txtNegReoArea_2.BackColor = System.Drawing.Color.DimGray
		Me._txtNegReoArea_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtNegReoArea_2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtNegReoArea_2.ForeColor = System.Drawing.Color.White
		Me._txtNegReoArea_2.Location = New System.Drawing.Point(224, 165)
		Me._txtNegReoArea_2.MaxLength = 0
		Me._txtNegReoArea_2.Multiline = True
		Me._txtNegReoArea_2.Name = "_txtNegReoArea_2"
		Me._txtNegReoArea_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtNegReoArea_2.Size = New System.Drawing.Size(57, 18)
		Me._txtNegReoArea_2.TabIndex = 1
		Me._txtNegReoArea_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me._txtNegReoArea_2, "Enter the area of negative reinforcement at each support in mm2 per metre width. L" &
        "eave boxes blank if area must be calculated and is not being checked.")
		Me._txtNegReoArea_2.Visible = False
		Me.lblPosReoDuctility.BackColor = System.Drawing.Color.Transparent
		Me.lblPosReoDuctility.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblPosReoDuctility.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblPosReoDuctility.ForeColor = System.Drawing.Color.Black
		Me.lblPosReoDuctility.Location = New System.Drawing.Point(8, 540)
		Me.lblPosReoDuctility.Name = "lblPosReoDuctility"
		Me.lblPosReoDuctility.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblPosReoDuctility.Size = New System.Drawing.Size(185, 18)
		Me.lblPosReoDuctility.TabIndex = 226
		Me.lblPosReoDuctility.Text = "Ductility class (Low or Normal)"
		Me.ToolTip1.SetToolTip(Me.lblPosReoDuctility, "Enter the ductility class of the reinforcement, either Normal or Low.")
		Me.lblPosReoDuctility.Visible = False
		Me.lblNegReoEffRHS.BackColor = System.Drawing.Color.Transparent
		Me.lblNegReoEffRHS.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblNegReoEffRHS.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblNegReoEffRHS.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblNegReoEffRHS.ForeColor = System.Drawing.Color.Black
		Me.lblNegReoEffRHS.Location = New System.Drawing.Point(137, 268)
		Me.lblNegReoEffRHS.Name = "lblNegReoEffRHS"
		Me.lblNegReoEffRHS.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblNegReoEffRHS.Size = New System.Drawing.Size(89, 19)
		Me.lblNegReoEffRHS.TabIndex = 225
		Me.lblNegReoEffRHS.Text = "- Right of support"
		Me.lblNegReoEffRHS.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ToolTip1.SetToolTip(Me.lblNegReoEffRHS, "Must be entered if reinforcement curtailed at known points. Distance would be up " &
        "to end of reinforcement less allowance for anchorage length.")
		Me.lblNegReoEffRHS.Visible = False
		Me.lblCentreNegReo.BackColor = System.Drawing.Color.Transparent
		Me.lblCentreNegReo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblCentreNegReo.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblCentreNegReo.ForeColor = System.Drawing.Color.Black
		Me.lblCentreNegReo.Location = New System.Drawing.Point(8, 219)
		Me.lblCentreNegReo.Name = "lblCentreNegReo"
		Me.lblCentreNegReo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblCentreNegReo.Size = New System.Drawing.Size(217, 17)
		Me.lblCentreNegReo.TabIndex = 223
		Me.lblCentreNegReo.Text = "Depth to centroid (mm)"
		Me.ToolTip1.SetToolTip(Me.lblCentreNegReo, "Enter the depth to the centroid of negative reinforcement, allowing for top cover" &
        " and bar diameter.")
		Me.lblCentreNegReo.Visible = False
		Me.lblDuctilityClass.BackColor = System.Drawing.Color.Transparent
		Me.lblDuctilityClass.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblDuctilityClass.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblDuctilityClass.ForeColor = System.Drawing.Color.Black
		Me.lblDuctilityClass.Location = New System.Drawing.Point(8, 201)
		Me.lblDuctilityClass.Name = "lblDuctilityClass"
		Me.lblDuctilityClass.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblDuctilityClass.Size = New System.Drawing.Size(217, 18)
		Me.lblDuctilityClass.TabIndex = 222
		Me.lblDuctilityClass.Text = "Ductility class (Low or Normal)"
		Me.ToolTip1.SetToolTip(Me.lblDuctilityClass, "Enter the ductility class of the reinforcement, either Normal or Low.")
		Me.lblDuctilityClass.Visible = False
		Me.lblPosReoRHSDist.BackColor = System.Drawing.Color.Transparent
		Me.lblPosReoRHSDist.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblPosReoRHSDist.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblPosReoRHSDist.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblPosReoRHSDist.ForeColor = System.Drawing.Color.Black
		Me.lblPosReoRHSDist.Location = New System.Drawing.Point(112, 620)
		Me.lblPosReoRHSDist.Name = "lblPosReoRHSDist"
		Me.lblPosReoRHSDist.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblPosReoRHSDist.Size = New System.Drawing.Size(81, 18)
		Me.lblPosReoRHSDist.TabIndex = 173
		Me.lblPosReoRHSDist.Text = "- Right support"
		Me.lblPosReoRHSDist.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ToolTip1.SetToolTip(Me.lblPosReoRHSDist, "Must be entered if reinforcement provided and curtailment point known. Distance wo" &
        "uld be up to end of reinforcement plus anchorage length.")
		Me.lblPosReoEffDepth.BackColor = System.Drawing.Color.Transparent
		Me.lblPosReoEffDepth.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblPosReoEffDepth.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblPosReoEffDepth.ForeColor = System.Drawing.Color.Black
		Me.lblPosReoEffDepth.Location = New System.Drawing.Point(8, 558)
		Me.lblPosReoEffDepth.Name = "lblPosReoEffDepth"
		Me.lblPosReoEffDepth.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblPosReoEffDepth.Size = New System.Drawing.Size(185, 18)
		Me.lblPosReoEffDepth.TabIndex = 171
		Me.lblPosReoEffDepth.Text = "Effective depth of positive reo (mm)"
		Me.ToolTip1.SetToolTip(Me.lblPosReoEffDepth, "Enter the effective depth of the reinforcement (if provided), e.g. slab depth - c" &
        "over and allowance for bar diameter.")
		Me.lblPosReoStrength.BackColor = System.Drawing.Color.Transparent
		Me.lblPosReoStrength.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblPosReoStrength.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblPosReoStrength.ForeColor = System.Drawing.Color.Black
		Me.lblPosReoStrength.Location = New System.Drawing.Point(8, 522)
		Me.lblPosReoStrength.Name = "lblPosReoStrength"
		Me.lblPosReoStrength.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblPosReoStrength.Size = New System.Drawing.Size(185, 18)
		Me.lblPosReoStrength.TabIndex = 170
		Me.lblPosReoStrength.Text = "Yield strength of positive reo (MPa)"
		Me.ToolTip1.SetToolTip(Me.lblPosReoStrength, "Enter the yield strength of the reinforcement, e.g. 400MPa for bars, 450MPa for m" &
        "esh or 500MPa. If reinforcement not provided, leave blank.")
		Me.lblPosReoArea.BackColor = System.Drawing.Color.Transparent
		Me.lblPosReoArea.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblPosReoArea.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblPosReoArea.ForeColor = System.Drawing.Color.Black
		Me.lblPosReoArea.Location = New System.Drawing.Point(8, 504)
		Me.lblPosReoArea.Name = "lblPosReoArea"
		Me.lblPosReoArea.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblPosReoArea.Size = New System.Drawing.Size(185, 18)
		Me.lblPosReoArea.TabIndex = 169
		Me.lblPosReoArea.Text = "Area of reo per metre width (mm2)"
		Me.ToolTip1.SetToolTip(Me.lblPosReoArea, "Enter the area of additional positive reo in each span in mm2 per metre width. Le" &
        "ave boxes blank if area must be calculated or positive reinforcement is not prov" &
        "ided.")
		Me.lblStrengthFER.BackColor = System.Drawing.Color.Transparent
		Me.lblStrengthFER.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblStrengthFER.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblStrengthFER.ForeColor = System.Drawing.Color.Black
		Me.lblStrengthFER.Location = New System.Drawing.Point(8, 438)
		Me.lblStrengthFER.Name = "lblStrengthFER"
		Me.lblStrengthFER.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblStrengthFER.Size = New System.Drawing.Size(185, 18)
		Me.lblStrengthFER.TabIndex = 168
		Me.lblStrengthFER.Text = "Yield strength of fire reo (MPa)"
		Me.ToolTip1.SetToolTip(Me.lblStrengthFER, "Enter the yield strength of the reinforcement, e.g. 400MPa for bars, 450MPa for m" &
        "esh or 500MPa.")
		Me.lblStrengthFER.Visible = False
		Me.lblAreaFER.BackColor = System.Drawing.Color.Transparent
		Me.lblAreaFER.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblAreaFER.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblAreaFER.ForeColor = System.Drawing.Color.Black
		Me.lblAreaFER.Location = New System.Drawing.Point(7, 420)
		Me.lblAreaFER.Name = "lblAreaFER"
		Me.lblAreaFER.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblAreaFER.Size = New System.Drawing.Size(185, 18)
		Me.lblAreaFER.TabIndex = 167
		Me.lblAreaFER.Text = "Area of reo per metre width (mm2)"
		Me.ToolTip1.SetToolTip(Me.lblAreaFER, "Enter the area of positive fire reinforcement in each span in mm2 per metre width" &
        ". Leave boxes blank if area must be calculated and is not being checked.")
		Me.lblAreaFER.Visible = False
		Me.lblStrengthNegReo.BackColor = System.Drawing.Color.Transparent
		Me.lblStrengthNegReo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblStrengthNegReo.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblStrengthNegReo.ForeColor = System.Drawing.Color.Black
		Me.lblStrengthNegReo.Location = New System.Drawing.Point(8, 183)
		Me.lblStrengthNegReo.Name = "lblStrengthNegReo"
		Me.lblStrengthNegReo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblStrengthNegReo.Size = New System.Drawing.Size(217, 18)
		Me.lblStrengthNegReo.TabIndex = 143
		Me.lblStrengthNegReo.Text = "Yield strength of negative reo (MPa)"
		Me.ToolTip1.SetToolTip(Me.lblStrengthNegReo, "Enter the yield strength of the reinforcement, e.g. 400MPa for bars, 450MPa for m" &
        "esh or 500MPa.")
		Me.lblStrengthNegReo.Visible = False
		Me.lblAreaNegReo.BackColor = System.Drawing.Color.Transparent
		Me.lblAreaNegReo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblAreaNegReo.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblAreaNegReo.ForeColor = System.Drawing.Color.Black
		Me.lblAreaNegReo.Location = New System.Drawing.Point(8, 165)
		Me.lblAreaNegReo.Name = "lblAreaNegReo"
		Me.lblAreaNegReo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblAreaNegReo.Size = New System.Drawing.Size(217, 18)
		Me.lblAreaNegReo.TabIndex = 139
		Me.lblAreaNegReo.Text = "Area of reo per metre width (mm2)"
		Me.ToolTip1.SetToolTip(Me.lblAreaNegReo, "Enter the area of negative reinforcement at each support in mm2 per metre width. " &
        "Leave boxes blank if area must be calculated and is not being checked.")
		Me.lblAreaNegReo.Visible = False
		Me.lblTopDefReoArea.BackColor = System.Drawing.Color.Transparent
		Me.lblTopDefReoArea.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblTopDefReoArea.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTopDefReoArea.ForeColor = System.Drawing.Color.Black
		Me.lblTopDefReoArea.Location = New System.Drawing.Point(8, 334)
		Me.lblTopDefReoArea.Name = "lblTopDefReoArea"
		Me.lblTopDefReoArea.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTopDefReoArea.Size = New System.Drawing.Size(185, 18)
		Me.lblTopDefReoArea.TabIndex = 239
		Me.lblTopDefReoArea.Text = "Area of reo per metre width (mm2)"
		Me.ToolTip1.SetToolTip(Me.lblTopDefReoArea, "Enter the area of negative reinforcement at each support in mm2 per metre width. " &
        "Leave boxes blank if area must be calculated and is not being checked.")
		Me.lblTopDefReoCentre.BackColor = System.Drawing.Color.Transparent
		Me.lblTopDefReoCentre.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblTopDefReoCentre.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTopDefReoCentre.ForeColor = System.Drawing.Color.Black
		Me.lblTopDefReoCentre.Location = New System.Drawing.Point(8, 352)
		Me.lblTopDefReoCentre.Name = "lblTopDefReoCentre"
		Me.lblTopDefReoCentre.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTopDefReoCentre.Size = New System.Drawing.Size(185, 18)
		Me.lblTopDefReoCentre.TabIndex = 240
		Me.lblTopDefReoCentre.Text = "Depth to centroid (mm)"
		Me.ToolTip1.SetToolTip(Me.lblTopDefReoCentre, "Enter the depth to the centroid of negative reinforcement, allowing for top cover" &
        " and bar diameter.")
		Me._txtTopDefReoArea_1.AcceptsReturn = True
		Me._txtTopDefReoArea_1.BackColor = System.Drawing.Color.DimGray
		Me._txtTopDefReoArea_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtTopDefReoArea_1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtTopDefReoArea_1.ForeColor = System.Drawing.Color.White
		Me._txtTopDefReoArea_1.Location = New System.Drawing.Point(192, 334)
		Me._txtTopDefReoArea_1.MaxLength = 0
		Me._txtTopDefReoArea_1.Multiline = True
		Me._txtTopDefReoArea_1.Name = "_txtTopDefReoArea_1"
		Me._txtTopDefReoArea_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtTopDefReoArea_1.Size = New System.Drawing.Size(57, 18)
		Me._txtTopDefReoArea_1.TabIndex = 252
		Me._txtTopDefReoArea_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me._txtTopDefReoArea_1, "Enter the area of top reo to be provided within the span of the slab for deflecti" &
        "on control.")
		Me._txtTopDefReoCentre_1.AcceptsReturn = True
		Me._txtTopDefReoCentre_1.BackColor = System.Drawing.Color.DimGray
		Me._txtTopDefReoCentre_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtTopDefReoCentre_1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtTopDefReoCentre_1.ForeColor = System.Drawing.Color.White
		Me._txtTopDefReoCentre_1.Location = New System.Drawing.Point(192, 352)
		Me._txtTopDefReoCentre_1.MaxLength = 0
		Me._txtTopDefReoCentre_1.Multiline = True
		Me._txtTopDefReoCentre_1.Name = "_txtTopDefReoCentre_1"
		Me._txtTopDefReoCentre_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtTopDefReoCentre_1.Size = New System.Drawing.Size(57, 18)
		Me._txtTopDefReoCentre_1.TabIndex = 253
		Me._txtTopDefReoCentre_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me._txtTopDefReoCentre_1, "Enter the depth to the centroid of top reo to be provided within the span of the " &
        "slab for deflection control.")
		Me._txtTopDefReoArea_2.AcceptsReturn = True
		Me._txtTopDefReoArea_2.BackColor = System.Drawing.Color.DimGray
		Me._txtTopDefReoArea_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtTopDefReoArea_2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtTopDefReoArea_2.ForeColor = System.Drawing.Color.White
		Me._txtTopDefReoArea_2.Location = New System.Drawing.Point(248, 334)
		Me._txtTopDefReoArea_2.MaxLength = 0
		Me._txtTopDefReoArea_2.Multiline = True
		Me._txtTopDefReoArea_2.Name = "_txtTopDefReoArea_2"
		Me._txtTopDefReoArea_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtTopDefReoArea_2.Size = New System.Drawing.Size(57, 18)
		Me._txtTopDefReoArea_2.TabIndex = 254
		Me._txtTopDefReoArea_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me._txtTopDefReoArea_2, "Enter the area of top reo to be provided within the span of the slab for deflecti" &
        "on control.")
		Me._txtTopDefReoArea_2.Visible = False
		Me._txtTopDefReoArea_3.AcceptsReturn = True
		Me._txtTopDefReoArea_3.BackColor = System.Drawing.Color.DimGray
		Me._txtTopDefReoArea_3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtTopDefReoArea_3.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtTopDefReoArea_3.ForeColor = System.Drawing.Color.White
		Me._txtTopDefReoArea_3.Location = New System.Drawing.Point(304, 334)
		Me._txtTopDefReoArea_3.MaxLength = 0
		Me._txtTopDefReoArea_3.Multiline = True
		Me._txtTopDefReoArea_3.Name = "_txtTopDefReoArea_3"
		Me._txtTopDefReoArea_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtTopDefReoArea_3.Size = New System.Drawing.Size(57, 18)
		Me._txtTopDefReoArea_3.TabIndex = 255
		Me._txtTopDefReoArea_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me._txtTopDefReoArea_3, "Enter the area of top reo to be provided within the span of the slab for deflecti" &
        "on control.")
		Me._txtTopDefReoArea_3.Visible = False
		Me._txtTopDefReoArea_4.AcceptsReturn = True
		Me._txtTopDefReoArea_4.BackColor = System.Drawing.Color.DimGray
		Me._txtTopDefReoArea_4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtTopDefReoArea_4.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtTopDefReoArea_4.ForeColor = System.Drawing.Color.White
		Me._txtTopDefReoArea_4.Location = New System.Drawing.Point(360, 334)
		Me._txtTopDefReoArea_4.MaxLength = 0
		Me._txtTopDefReoArea_4.Multiline = True
		Me._txtTopDefReoArea_4.Name = "_txtTopDefReoArea_4"
		Me._txtTopDefReoArea_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtTopDefReoArea_4.Size = New System.Drawing.Size(57, 18)
		Me._txtTopDefReoArea_4.TabIndex = 256
		Me._txtTopDefReoArea_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me._txtTopDefReoArea_4, "Enter the area of top reo to be provided within the span of the slab for deflecti" &
        "on control.")
		Me._txtTopDefReoArea_4.Visible = False
		Me._txtTopDefReoArea_5.AcceptsReturn = True
		Me._txtTopDefReoArea_5.BackColor = System.Drawing.Color.DimGray
		Me._txtTopDefReoArea_5.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtTopDefReoArea_5.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtTopDefReoArea_5.ForeColor = System.Drawing.Color.White
		Me._txtTopDefReoArea_5.Location = New System.Drawing.Point(416, 334)
		Me._txtTopDefReoArea_5.MaxLength = 0
		Me._txtTopDefReoArea_5.Multiline = True
		Me._txtTopDefReoArea_5.Name = "_txtTopDefReoArea_5"
		Me._txtTopDefReoArea_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtTopDefReoArea_5.Size = New System.Drawing.Size(57, 18)
		Me._txtTopDefReoArea_5.TabIndex = 257
		Me._txtTopDefReoArea_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me._txtTopDefReoArea_5, "Enter the area of top reo to be provided within the span of the slab for deflecti" &
        "on control.")
		Me._txtTopDefReoArea_5.Visible = False
		Me._txtTopDefReoArea_6.AcceptsReturn = True
		Me._txtTopDefReoArea_6.BackColor = System.Drawing.Color.DimGray
		Me._txtTopDefReoArea_6.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtTopDefReoArea_6.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtTopDefReoArea_6.ForeColor = System.Drawing.Color.White
		Me._txtTopDefReoArea_6.Location = New System.Drawing.Point(472, 334)
		Me._txtTopDefReoArea_6.MaxLength = 0
		Me._txtTopDefReoArea_6.Multiline = True
		Me._txtTopDefReoArea_6.Name = "_txtTopDefReoArea_6"
		Me._txtTopDefReoArea_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtTopDefReoArea_6.Size = New System.Drawing.Size(57, 18)
		Me._txtTopDefReoArea_6.TabIndex = 258
		Me._txtTopDefReoArea_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me._txtTopDefReoArea_6, "Enter the area of top reo to be provided within the span of the slab for deflecti" &
        "on control.")
		Me._txtTopDefReoArea_6.Visible = False
		Me._txtTopDefReoArea_7.AcceptsReturn = True
		Me._txtTopDefReoArea_7.BackColor = System.Drawing.Color.DimGray
		Me._txtTopDefReoArea_7.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtTopDefReoArea_7.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtTopDefReoArea_7.ForeColor = System.Drawing.Color.White
		Me._txtTopDefReoArea_7.Location = New System.Drawing.Point(528, 334)
		Me._txtTopDefReoArea_7.MaxLength = 0
		Me._txtTopDefReoArea_7.Multiline = True
		Me._txtTopDefReoArea_7.Name = "_txtTopDefReoArea_7"
		Me._txtTopDefReoArea_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtTopDefReoArea_7.Size = New System.Drawing.Size(57, 18)
		Me._txtTopDefReoArea_7.TabIndex = 259
		Me._txtTopDefReoArea_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me._txtTopDefReoArea_7, "Enter the area of top reo to be provided within the span of the slab for deflecti" &
        "on control.")
		Me._txtTopDefReoArea_7.Visible = False
		Me._txtTopDefReoArea_8.AcceptsReturn = True
		Me._txtTopDefReoArea_8.BackColor = System.Drawing.Color.DimGray
		Me._txtTopDefReoArea_8.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtTopDefReoArea_8.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtTopDefReoArea_8.ForeColor = System.Drawing.Color.White
		Me._txtTopDefReoArea_8.Location = New System.Drawing.Point(584, 334)
		Me._txtTopDefReoArea_8.MaxLength = 0
		Me._txtTopDefReoArea_8.Multiline = True
		Me._txtTopDefReoArea_8.Name = "_txtTopDefReoArea_8"
		Me._txtTopDefReoArea_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtTopDefReoArea_8.Size = New System.Drawing.Size(57, 18)
		Me._txtTopDefReoArea_8.TabIndex = 260
		Me._txtTopDefReoArea_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me._txtTopDefReoArea_8, "Enter the area of top reo to be provided within the span of the slab for deflecti" &
        "on control.")
		Me._txtTopDefReoArea_8.Visible = False
		Me._txtTopDefReoArea_9.AcceptsReturn = True
		Me._txtTopDefReoArea_9.BackColor = System.Drawing.Color.DimGray
		Me._txtTopDefReoArea_9.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtTopDefReoArea_9.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtTopDefReoArea_9.ForeColor = System.Drawing.Color.White
		Me._txtTopDefReoArea_9.Location = New System.Drawing.Point(640, 334)
		Me._txtTopDefReoArea_9.MaxLength = 0
		Me._txtTopDefReoArea_9.Multiline = True
		Me._txtTopDefReoArea_9.Name = "_txtTopDefReoArea_9"
		Me._txtTopDefReoArea_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtTopDefReoArea_9.Size = New System.Drawing.Size(57, 18)
		Me._txtTopDefReoArea_9.TabIndex = 261
		Me._txtTopDefReoArea_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me._txtTopDefReoArea_9, "Enter the area of top reo to be provided within the span of the slab for deflecti" &
        "on control.")
		Me._txtTopDefReoArea_9.Visible = False
		Me._txtTopDefReoArea_10.AcceptsReturn = True
		Me._txtTopDefReoArea_10.BackColor = System.Drawing.Color.DimGray
		Me._txtTopDefReoArea_10.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtTopDefReoArea_10.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtTopDefReoArea_10.ForeColor = System.Drawing.Color.White
		Me._txtTopDefReoArea_10.Location = New System.Drawing.Point(696, 334)
		Me._txtTopDefReoArea_10.MaxLength = 0
		Me._txtTopDefReoArea_10.Multiline = True
		Me._txtTopDefReoArea_10.Name = "_txtTopDefReoArea_10"
		Me._txtTopDefReoArea_10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtTopDefReoArea_10.Size = New System.Drawing.Size(57, 18)
		Me._txtTopDefReoArea_10.TabIndex = 262
		Me._txtTopDefReoArea_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me._txtTopDefReoArea_10, "Enter the area of top reo to be provided within the span of the slab for deflecti" &
        "on control.")
		Me._txtTopDefReoArea_10.Visible = False
		Me._txtTopDefReoCentre_2.AcceptsReturn = True
		Me._txtTopDefReoCentre_2.BackColor = System.Drawing.Color.DimGray
		Me._txtTopDefReoCentre_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtTopDefReoCentre_2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtTopDefReoCentre_2.ForeColor = System.Drawing.Color.White
		Me._txtTopDefReoCentre_2.Location = New System.Drawing.Point(248, 352)
		Me._txtTopDefReoCentre_2.MaxLength = 0
		Me._txtTopDefReoCentre_2.Multiline = True
		Me._txtTopDefReoCentre_2.Name = "_txtTopDefReoCentre_2"
		Me._txtTopDefReoCentre_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtTopDefReoCentre_2.Size = New System.Drawing.Size(57, 18)
		Me._txtTopDefReoCentre_2.TabIndex = 263
		Me._txtTopDefReoCentre_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me._txtTopDefReoCentre_2, "Enter the depth to the centroid of top reo to be provided within the span of the " &
        "slab for deflection control.")
		Me._txtTopDefReoCentre_2.Visible = False
		Me._txtTopDefReoCentre_3.AcceptsReturn = True
		Me._txtTopDefReoCentre_3.BackColor = System.Drawing.Color.DimGray
		Me._txtTopDefReoCentre_3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtTopDefReoCentre_3.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtTopDefReoCentre_3.ForeColor = System.Drawing.Color.White
		Me._txtTopDefReoCentre_3.Location = New System.Drawing.Point(304, 352)
		Me._txtTopDefReoCentre_3.MaxLength = 0
		Me._txtTopDefReoCentre_3.Multiline = True
		Me._txtTopDefReoCentre_3.Name = "_txtTopDefReoCentre_3"
		Me._txtTopDefReoCentre_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtTopDefReoCentre_3.Size = New System.Drawing.Size(57, 18)
		Me._txtTopDefReoCentre_3.TabIndex = 264
		Me._txtTopDefReoCentre_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me._txtTopDefReoCentre_3, "Enter the depth to the centroid of top reo to be provided within the span of the " &
        "slab for deflection control.")
		Me._txtTopDefReoCentre_3.Visible = False
		Me._txtTopDefReoCentre_4.AcceptsReturn = True
		Me._txtTopDefReoCentre_4.BackColor = System.Drawing.Color.DimGray
		Me._txtTopDefReoCentre_4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtTopDefReoCentre_4.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtTopDefReoCentre_4.ForeColor = System.Drawing.Color.White
		Me._txtTopDefReoCentre_4.Location = New System.Drawing.Point(360, 352)
		Me._txtTopDefReoCentre_4.MaxLength = 0
		Me._txtTopDefReoCentre_4.Multiline = True
		Me._txtTopDefReoCentre_4.Name = "_txtTopDefReoCentre_4"
		Me._txtTopDefReoCentre_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtTopDefReoCentre_4.Size = New System.Drawing.Size(57, 18)
		Me._txtTopDefReoCentre_4.TabIndex = 265
		Me._txtTopDefReoCentre_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me._txtTopDefReoCentre_4, "Enter the depth to the centroid of top reo to be provided within the span of the " &
        "slab for deflection control.")
		Me._txtTopDefReoCentre_4.Visible = False
		Me._txtTopDefReoCentre_5.AcceptsReturn = True
		Me._txtTopDefReoCentre_5.BackColor = System.Drawing.Color.DimGray
		Me._txtTopDefReoCentre_5.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtTopDefReoCentre_5.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtTopDefReoCentre_5.ForeColor = System.Drawing.Color.White
		Me._txtTopDefReoCentre_5.Location = New System.Drawing.Point(416, 352)
		Me._txtTopDefReoCentre_5.MaxLength = 0
		Me._txtTopDefReoCentre_5.Multiline = True
		Me._txtTopDefReoCentre_5.Name = "_txtTopDefReoCentre_5"
		Me._txtTopDefReoCentre_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtTopDefReoCentre_5.Size = New System.Drawing.Size(57, 18)
		Me._txtTopDefReoCentre_5.TabIndex = 266
		Me._txtTopDefReoCentre_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me._txtTopDefReoCentre_5, "Enter the depth to the centroid of top reo to be provided within the span of the " &
        "slab for deflection control.")
		Me._txtTopDefReoCentre_5.Visible = False
		Me._txtTopDefReoCentre_6.AcceptsReturn = True
		Me._txtTopDefReoCentre_6.BackColor = System.Drawing.Color.DimGray
		Me._txtTopDefReoCentre_6.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtTopDefReoCentre_6.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtTopDefReoCentre_6.ForeColor = System.Drawing.Color.White
		Me._txtTopDefReoCentre_6.Location = New System.Drawing.Point(472, 352)
		Me._txtTopDefReoCentre_6.MaxLength = 0
		Me._txtTopDefReoCentre_6.Multiline = True
		Me._txtTopDefReoCentre_6.Name = "_txtTopDefReoCentre_6"
		Me._txtTopDefReoCentre_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtTopDefReoCentre_6.Size = New System.Drawing.Size(57, 18)
		Me._txtTopDefReoCentre_6.TabIndex = 267
		Me._txtTopDefReoCentre_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me._txtTopDefReoCentre_6, "Enter the depth to the centroid of top reo to be provided within the span of the " &
        "slab for deflection control.")
		Me._txtTopDefReoCentre_6.Visible = False
		Me._txtTopDefReoCentre_7.AcceptsReturn = True
		Me._txtTopDefReoCentre_7.BackColor = System.Drawing.Color.DimGray
		Me._txtTopDefReoCentre_7.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtTopDefReoCentre_7.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtTopDefReoCentre_7.ForeColor = System.Drawing.Color.White
		Me._txtTopDefReoCentre_7.Location = New System.Drawing.Point(528, 352)
		Me._txtTopDefReoCentre_7.MaxLength = 0
		Me._txtTopDefReoCentre_7.Multiline = True
		Me._txtTopDefReoCentre_7.Name = "_txtTopDefReoCentre_7"
		Me._txtTopDefReoCentre_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtTopDefReoCentre_7.Size = New System.Drawing.Size(57, 18)
		Me._txtTopDefReoCentre_7.TabIndex = 268
		Me._txtTopDefReoCentre_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me._txtTopDefReoCentre_7, "Enter the depth to the centroid of top reo to be provided within the span of the " &
        "slab for deflection control.")
		Me._txtTopDefReoCentre_7.Visible = False
		Me._txtTopDefReoCentre_8.AcceptsReturn = True
		Me._txtTopDefReoCentre_8.BackColor = System.Drawing.Color.DimGray
		Me._txtTopDefReoCentre_8.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtTopDefReoCentre_8.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtTopDefReoCentre_8.ForeColor = System.Drawing.Color.White
		Me._txtTopDefReoCentre_8.Location = New System.Drawing.Point(584, 352)
		Me._txtTopDefReoCentre_8.MaxLength = 0
		Me._txtTopDefReoCentre_8.Multiline = True
		Me._txtTopDefReoCentre_8.Name = "_txtTopDefReoCentre_8"
		Me._txtTopDefReoCentre_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtTopDefReoCentre_8.Size = New System.Drawing.Size(57, 18)
		Me._txtTopDefReoCentre_8.TabIndex = 269
		Me._txtTopDefReoCentre_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me._txtTopDefReoCentre_8, "Enter the depth to the centroid of top reo to be provided within the span of the " &
        "slab for deflection control.")
		Me._txtTopDefReoCentre_8.Visible = False
		Me._txtTopDefReoCentre_9.AcceptsReturn = True
		Me._txtTopDefReoCentre_9.BackColor = System.Drawing.Color.DimGray
		Me._txtTopDefReoCentre_9.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtTopDefReoCentre_9.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtTopDefReoCentre_9.ForeColor = System.Drawing.Color.White
		Me._txtTopDefReoCentre_9.Location = New System.Drawing.Point(640, 352)
		Me._txtTopDefReoCentre_9.MaxLength = 0
		Me._txtTopDefReoCentre_9.Multiline = True
		Me._txtTopDefReoCentre_9.Name = "_txtTopDefReoCentre_9"
		Me._txtTopDefReoCentre_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtTopDefReoCentre_9.Size = New System.Drawing.Size(57, 18)
		Me._txtTopDefReoCentre_9.TabIndex = 270
		Me._txtTopDefReoCentre_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me._txtTopDefReoCentre_9, "Enter the depth to the centroid of top reo to be provided within the span of the " &
        "slab for deflection control.")
		Me._txtTopDefReoCentre_9.Visible = False
		Me._txtTopDefReoCentre_10.AcceptsReturn = True
		Me._txtTopDefReoCentre_10.BackColor = System.Drawing.Color.DimGray
		Me._txtTopDefReoCentre_10.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtTopDefReoCentre_10.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtTopDefReoCentre_10.ForeColor = System.Drawing.Color.White
		Me._txtTopDefReoCentre_10.Location = New System.Drawing.Point(696, 352)
		Me._txtTopDefReoCentre_10.MaxLength = 0
		Me._txtTopDefReoCentre_10.Multiline = True
		Me._txtTopDefReoCentre_10.Name = "_txtTopDefReoCentre_10"
		Me._txtTopDefReoCentre_10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtTopDefReoCentre_10.Size = New System.Drawing.Size(57, 18)
		Me._txtTopDefReoCentre_10.TabIndex = 271
		Me._txtTopDefReoCentre_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me._txtTopDefReoCentre_10, "Enter the depth to the centroid of top reo to be provided within the span of the " &
        "slab for deflection control.")
		Me._txtTopDefReoCentre_10.Visible = False
		Me.BackToComposite.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.BackToComposite.Location = New System.Drawing.Point(8, 650)
		Me.BackToComposite.Name = "BackToComposite"
		Me.BackToComposite.Size = New System.Drawing.Size(126, 22)
		Me.BackToComposite.TabIndex = 279
		Me.BackToComposite.Text = "<< Composite Input "
		Me.ToolTip1.SetToolTip(Me.BackToComposite, "Click to go back to composite slab input page")
		Me.BackToComposite.UseVisualStyleBackColor = False
		Me.Picture1.BackColor = System.Drawing.SystemColors.Control
		Me.Picture1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.Picture1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Picture1.Location = New System.Drawing.Point(729, 247)
		Me.Picture1.Name = "Picture1"
		Me.Picture1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Picture1.Size = New System.Drawing.Size(44, 15)
		Me.Picture1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
		Me.Picture1.TabIndex = 229
		Me.Picture1.TabStop = False
		Me.Picture1.Visible = False
		Me.cmdCapture.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCapture.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCapture.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCapture.Location = New System.Drawing.Point(730, 123)
		Me.cmdCapture.Name = "cmdCapture"
		Me.cmdCapture.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCapture.Size = New System.Drawing.Size(52, 22)
		Me.cmdCapture.TabIndex = 228
		Me.cmdCapture.Text = "Capture"
		Me.cmdCapture.UseVisualStyleBackColor = False
		Me.cmdCapture.Visible = False
		Me.cmdPrintForm.BackColor = System.Drawing.SystemColors.Control
		Me.cmdPrintForm.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdPrintForm.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdPrintForm.Location = New System.Drawing.Point(730, 142)
		Me.cmdPrintForm.Name = "cmdPrintForm"
		Me.cmdPrintForm.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdPrintForm.Size = New System.Drawing.Size(61, 22)
		Me.cmdPrintForm.TabIndex = 227
		Me.cmdPrintForm.Text = "PrintForm"
		Me.cmdPrintForm.UseVisualStyleBackColor = False
		Me.cmdPrintForm.Visible = False
		Me.PictLogo.BackColor = System.Drawing.Color.White
		Me.PictLogo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.PictLogo.Cursor = System.Windows.Forms.Cursors.Default
		Me.PictLogo.ForeColor = System.Drawing.SystemColors.ControlText
		Me.PictLogo.Image = CType(resources.GetObject("PictLogo.Image"), System.Drawing.Image)
		Me.PictLogo.Location = New System.Drawing.Point(664, 30)
		Me.PictLogo.Name = "PictLogo"
		Me.PictLogo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PictLogo.Size = New System.Drawing.Size(95, 33)
		Me.PictLogo.TabIndex = 218
		Me.PictLogo.TabStop = False
		Me.Timer1.Enabled = True
		Me.Timer1.Interval = 250
		Me.txtInputInfo.AcceptsReturn = True
		Me.txtInputInfo.BackColor = System.Drawing.Color.Gray
		Me.txtInputInfo.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtInputInfo.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtInputInfo.ForeColor = System.Drawing.Color.White
		Me.txtInputInfo.Location = New System.Drawing.Point(336, 30)
		Me.txtInputInfo.MaxLength = 0
		Me.txtInputInfo.Multiline = True
		Me.txtInputInfo.Name = "txtInputInfo"
		Me.txtInputInfo.ReadOnly = True
		Me.txtInputInfo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtInputInfo.Size = New System.Drawing.Size(321, 35)
		Me.txtInputInfo.TabIndex = 217
		Me.txtInputInfo.Text = "Input into boxes with dark background not essential if " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "values not known or" &
        " reinforcement not provided." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
		Me.txtInputInfo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me._lblSpanNo_30.BackColor = System.Drawing.Color.Gainsboro
		Me._lblSpanNo_30.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblSpanNo_30.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblSpanNo_30.ForeColor = System.Drawing.Color.Black
		Me._lblSpanNo_30.Location = New System.Drawing.Point(696, 485)
		Me._lblSpanNo_30.Name = "_lblSpanNo_30"
		Me._lblSpanNo_30.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblSpanNo_30.Size = New System.Drawing.Size(57, 17)
		Me._lblSpanNo_30.TabIndex = 216
		Me._lblSpanNo_30.Text = "10"
		Me._lblSpanNo_30.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me._lblSpanNo_30.Visible = False
		Me._lblSpanNo_29.BackColor = System.Drawing.Color.Gainsboro
		Me._lblSpanNo_29.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblSpanNo_29.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblSpanNo_29.ForeColor = System.Drawing.Color.Black
		Me._lblSpanNo_29.Location = New System.Drawing.Point(640, 485)
		Me._lblSpanNo_29.Name = "_lblSpanNo_29"
		Me._lblSpanNo_29.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblSpanNo_29.Size = New System.Drawing.Size(57, 17)
		Me._lblSpanNo_29.TabIndex = 215
		Me._lblSpanNo_29.Text = "9"
		Me._lblSpanNo_29.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me._lblSpanNo_29.Visible = False
		Me._lblSpanNo_28.BackColor = System.Drawing.Color.Gainsboro
		Me._lblSpanNo_28.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblSpanNo_28.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblSpanNo_28.ForeColor = System.Drawing.Color.Black
		Me._lblSpanNo_28.Location = New System.Drawing.Point(584, 485)
		Me._lblSpanNo_28.Name = "_lblSpanNo_28"
		Me._lblSpanNo_28.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblSpanNo_28.Size = New System.Drawing.Size(57, 17)
		Me._lblSpanNo_28.TabIndex = 214
		Me._lblSpanNo_28.Text = "8"
		Me._lblSpanNo_28.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me._lblSpanNo_28.Visible = False
		Me._lblSpanNo_27.BackColor = System.Drawing.Color.Gainsboro
		Me._lblSpanNo_27.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblSpanNo_27.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblSpanNo_27.ForeColor = System.Drawing.Color.Black
		Me._lblSpanNo_27.Location = New System.Drawing.Point(528, 485)
		Me._lblSpanNo_27.Name = "_lblSpanNo_27"
		Me._lblSpanNo_27.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblSpanNo_27.Size = New System.Drawing.Size(57, 17)
		Me._lblSpanNo_27.TabIndex = 213
		Me._lblSpanNo_27.Text = "7"
		Me._lblSpanNo_27.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me._lblSpanNo_27.Visible = False
		Me._lblSpanNo_26.BackColor = System.Drawing.Color.Gainsboro
		Me._lblSpanNo_26.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblSpanNo_26.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblSpanNo_26.ForeColor = System.Drawing.Color.Black
		Me._lblSpanNo_26.Location = New System.Drawing.Point(472, 485)
		Me._lblSpanNo_26.Name = "_lblSpanNo_26"
		Me._lblSpanNo_26.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblSpanNo_26.Size = New System.Drawing.Size(57, 17)
		Me._lblSpanNo_26.TabIndex = 212
		Me._lblSpanNo_26.Text = "6"
		Me._lblSpanNo_26.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me._lblSpanNo_26.Visible = False
		Me._lblSpanNo_25.BackColor = System.Drawing.Color.Gainsboro
		Me._lblSpanNo_25.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblSpanNo_25.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblSpanNo_25.ForeColor = System.Drawing.Color.Black
		Me._lblSpanNo_25.Location = New System.Drawing.Point(416, 485)
		Me._lblSpanNo_25.Name = "_lblSpanNo_25"
		Me._lblSpanNo_25.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblSpanNo_25.Size = New System.Drawing.Size(57, 17)
		Me._lblSpanNo_25.TabIndex = 211
		Me._lblSpanNo_25.Text = "5"
		Me._lblSpanNo_25.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me._lblSpanNo_25.Visible = False
		Me._lblSpanNo_24.BackColor = System.Drawing.Color.Gainsboro
		Me._lblSpanNo_24.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblSpanNo_24.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblSpanNo_24.ForeColor = System.Drawing.Color.Black
		Me._lblSpanNo_24.Location = New System.Drawing.Point(360, 485)
		Me._lblSpanNo_24.Name = "_lblSpanNo_24"
		Me._lblSpanNo_24.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblSpanNo_24.Size = New System.Drawing.Size(57, 17)
		Me._lblSpanNo_24.TabIndex = 210
		Me._lblSpanNo_24.Text = "4"
		Me._lblSpanNo_24.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me._lblSpanNo_24.Visible = False
		Me._lblSpanNo_23.BackColor = System.Drawing.Color.Gainsboro
		Me._lblSpanNo_23.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblSpanNo_23.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblSpanNo_23.ForeColor = System.Drawing.Color.Black
		Me._lblSpanNo_23.Location = New System.Drawing.Point(304, 485)
		Me._lblSpanNo_23.Name = "_lblSpanNo_23"
		Me._lblSpanNo_23.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblSpanNo_23.Size = New System.Drawing.Size(57, 17)
		Me._lblSpanNo_23.TabIndex = 209
		Me._lblSpanNo_23.Text = "3"
		Me._lblSpanNo_23.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me._lblSpanNo_23.Visible = False
		Me._lblSpanNo_22.BackColor = System.Drawing.Color.Gainsboro
		Me._lblSpanNo_22.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblSpanNo_22.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblSpanNo_22.ForeColor = System.Drawing.Color.Black
		Me._lblSpanNo_22.Location = New System.Drawing.Point(248, 485)
		Me._lblSpanNo_22.Name = "_lblSpanNo_22"
		Me._lblSpanNo_22.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblSpanNo_22.Size = New System.Drawing.Size(57, 17)
		Me._lblSpanNo_22.TabIndex = 208
		Me._lblSpanNo_22.Text = "2"
		Me._lblSpanNo_22.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me._lblSpanNo_22.Visible = False
		Me._lblSpanNo_21.BackColor = System.Drawing.Color.Gainsboro
		Me._lblSpanNo_21.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblSpanNo_21.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblSpanNo_21.ForeColor = System.Drawing.Color.Black
		Me._lblSpanNo_21.Location = New System.Drawing.Point(192, 485)
		Me._lblSpanNo_21.Name = "_lblSpanNo_21"
		Me._lblSpanNo_21.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblSpanNo_21.Size = New System.Drawing.Size(57, 17)
		Me._lblSpanNo_21.TabIndex = 207
		Me._lblSpanNo_21.Text = "1"
		Me._lblSpanNo_21.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.lblSpanNoPosReo.BackColor = System.Drawing.Color.Gainsboro
		Me.lblSpanNoPosReo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblSpanNoPosReo.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblSpanNoPosReo.ForeColor = System.Drawing.Color.Black
		Me.lblSpanNoPosReo.Location = New System.Drawing.Point(8, 485)
		Me.lblSpanNoPosReo.Name = "lblSpanNoPosReo"
		Me.lblSpanNoPosReo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblSpanNoPosReo.Size = New System.Drawing.Size(185, 17)
		Me.lblSpanNoPosReo.TabIndex = 206
		Me.lblSpanNoPosReo.Text = "Span number"
		Me._lblSpanNo_20.BackColor = System.Drawing.Color.Gainsboro
		Me._lblSpanNo_20.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lblSpanNo_20.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblSpanNo_20.ForeColor = System.Drawing.Color.Black
		Me._lblSpanNo_20.Location = New System.Drawing.Point(696, 400)
		Me._lblSpanNo_20.Name = "_lblSpanNo_20"
		Me._lblSpanNo_20.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblSpanNo_20.Size = New System.Drawing.Size(57, 17)
		Me._lblSpanNo_20.TabIndex = 205
	End Sub
#End Region
End Class
