Partial Class CompDesign
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()
        Me._txtNegMomCap_5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtNegMomCap_5, "The negative moment capacity is given here.  For band beams, values are given in b" &
        "rackets.")
        Me._txtNegMomCap_5.Visible = False
        '
        '_txtNegMomCap_6
        '
        Me._txtNegMomCap_6.BackColor = System.Drawing.Color.White
        Me._txtNegMomCap_6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtNegMomCap_6.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtNegMomCap_6.Location = New System.Drawing.Point(463, 254)
        Me._txtNegMomCap_6.Name = "_txtNegMomCap_6"
        Me._txtNegMomCap_6.Size = New System.Drawing.Size(59, 16)
        Me._txtNegMomCap_6.TabIndex = 560
        Me._txtNegMomCap_6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtNegMomCap_6, "The negative moment capacity is given here.  For band beams, values are given in b" &
        "rackets.")
        Me._txtNegMomCap_6.Visible = False
        '
        '_txtNegMomCap_7
        '
        Me._txtNegMomCap_7.BackColor = System.Drawing.Color.White
        Me._txtNegMomCap_7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtNegMomCap_7.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtNegMomCap_7.Location = New System.Drawing.Point(522, 254)
        Me._txtNegMomCap_7.Name = "_txtNegMomCap_7"
        Me._txtNegMomCap_7.Size = New System.Drawing.Size(59, 16)
        Me._txtNegMomCap_7.TabIndex = 561
        Me._txtNegMomCap_7.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtNegMomCap_7, "The negative moment capacity is given here.  For band beams, values are given in b" &
        "rackets.")
        Me._txtNegMomCap_7.Visible = False
        '
        '_txtNegMomCap_8
        '
        Me._txtNegMomCap_8.BackColor = System.Drawing.Color.White
        Me._txtNegMomCap_8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtNegMomCap_8.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtNegMomCap_8.Location = New System.Drawing.Point(581, 254)
        Me._txtNegMomCap_8.Name = "_txtNegMomCap_8"
        Me._txtNegMomCap_8.Size = New System.Drawing.Size(59, 16)
        Me._txtNegMomCap_8.TabIndex = 562
        Me._txtNegMomCap_8.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtNegMomCap_8, "The negative moment capacity is given here.  For band beams, values are given in b" &
        "rackets.")
        Me._txtNegMomCap_8.Visible = False
        '
        '_txtNegMomCap_9
        '
        Me._txtNegMomCap_9.BackColor = System.Drawing.Color.White
        Me._txtNegMomCap_9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtNegMomCap_9.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtNegMomCap_9.Location = New System.Drawing.Point(640, 254)
        Me._txtNegMomCap_9.Name = "_txtNegMomCap_9"
        Me._txtNegMomCap_9.Size = New System.Drawing.Size(59, 16)
        Me._txtNegMomCap_9.TabIndex = 563
        Me._txtNegMomCap_9.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtNegMomCap_9, "The negative moment capacity is given here.  For band beams, values are given in b" &
        "rackets.")
        Me._txtNegMomCap_9.Visible = False
        '
        '_txtNegMomCap_10
        '
        Me._txtNegMomCap_10.BackColor = System.Drawing.Color.White
        Me._txtNegMomCap_10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtNegMomCap_10.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtNegMomCap_10.Location = New System.Drawing.Point(699, 254)
        Me._txtNegMomCap_10.Name = "_txtNegMomCap_10"
        Me._txtNegMomCap_10.Size = New System.Drawing.Size(59, 16)
        Me._txtNegMomCap_10.TabIndex = 564
        Me._txtNegMomCap_10.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtNegMomCap_10, "The negative moment capacity is given here.  For band beams, values are given in b" &
        "rackets.")
        Me._txtNegMomCap_10.Visible = False
        '
        '_txtNegMomCap_11
        '
        Me._txtNegMomCap_11.BackColor = System.Drawing.Color.White
        Me._txtNegMomCap_11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtNegMomCap_11.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtNegMomCap_11.Location = New System.Drawing.Point(758, 254)
        Me._txtNegMomCap_11.Name = "_txtNegMomCap_11"
        Me._txtNegMomCap_11.Size = New System.Drawing.Size(59, 16)
        Me._txtNegMomCap_11.TabIndex = 565
        Me._txtNegMomCap_11.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtNegMomCap_11, "The negative moment capacity is given here.  For band beams, values are given in b" &
        "rackets.")
        Me._txtNegMomCap_11.Visible = False
        '
        '_txtNegMomOK_1
        '
        Me._txtNegMomOK_1.BackColor = System.Drawing.Color.White
        Me._txtNegMomOK_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtNegMomOK_1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtNegMomOK_1.Location = New System.Drawing.Point(168, 270)
        Me._txtNegMomOK_1.Name = "_txtNegMomOK_1"
        Me._txtNegMomOK_1.Size = New System.Drawing.Size(59, 16)
        Me._txtNegMomOK_1.TabIndex = 566
        Me._txtNegMomOK_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtNegMomOK_1, "If OK, the design for negative moment is satisfactory.")
        '
        '_txtNegMomOK_2
        '
        Me._txtNegMomOK_2.BackColor = System.Drawing.Color.White
        Me._txtNegMomOK_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtNegMomOK_2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtNegMomOK_2.Location = New System.Drawing.Point(227, 270)
        Me._txtNegMomOK_2.Name = "_txtNegMomOK_2"
        Me._txtNegMomOK_2.Size = New System.Drawing.Size(59, 16)
        Me._txtNegMomOK_2.TabIndex = 567
        Me._txtNegMomOK_2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtNegMomOK_2, "If OK, the design for negative moment is satisfactory.")
        '
        '_txtNegMomOK_3
        '
        Me._txtNegMomOK_3.BackColor = System.Drawing.Color.White
        Me._txtNegMomOK_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtNegMomOK_3.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtNegMomOK_3.Location = New System.Drawing.Point(286, 270)
        Me._txtNegMomOK_3.Name = "_txtNegMomOK_3"
        Me._txtNegMomOK_3.Size = New System.Drawing.Size(59, 16)
        Me._txtNegMomOK_3.TabIndex = 568
        Me._txtNegMomOK_3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtNegMomOK_3, "If OK, the design for negative moment is satisfactory.")
        Me._txtNegMomOK_3.Visible = False
        '
        '_txtNegMomOK_4
        '
        Me._txtNegMomOK_4.BackColor = System.Drawing.Color.White
        Me._txtNegMomOK_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtNegMomOK_4.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtNegMomOK_4.Location = New System.Drawing.Point(345, 270)
        Me._txtNegMomOK_4.Name = "_txtNegMomOK_4"
        Me._txtNegMomOK_4.Size = New System.Drawing.Size(59, 16)
        Me._txtNegMomOK_4.TabIndex = 569
        Me._txtNegMomOK_4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtNegMomOK_4, "If OK, the design for negative moment is satisfactory.")
        Me._txtNegMomOK_4.Visible = False
        '
        '_txtNegMomOK_5
        '
        Me._txtNegMomOK_5.BackColor = System.Drawing.Color.White
        Me._txtNegMomOK_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtNegMomOK_5.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtNegMomOK_5.Location = New System.Drawing.Point(404, 270)
        Me._txtNegMomOK_5.Name = "_txtNegMomOK_5"
        Me._txtNegMomOK_5.Size = New System.Drawing.Size(59, 16)
        Me._txtNegMomOK_5.TabIndex = 570
        Me._txtNegMomOK_5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtNegMomOK_5, "If OK, the design for negative moment is satisfactory.")
        Me._txtNegMomOK_5.Visible = False
        '
        '_txtNegMomOK_6
        '
        Me._txtNegMomOK_6.BackColor = System.Drawing.Color.White
        Me._txtNegMomOK_6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtNegMomOK_6.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtNegMomOK_6.Location = New System.Drawing.Point(463, 270)
        Me._txtNegMomOK_6.Name = "_txtNegMomOK_6"
        Me._txtNegMomOK_6.Size = New System.Drawing.Size(59, 16)
        Me._txtNegMomOK_6.TabIndex = 571
        Me._txtNegMomOK_6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtNegMomOK_6, "If OK, the design for negative moment is satisfactory.")
        Me._txtNegMomOK_6.Visible = False
        '
        '_txtNegMomOK_7
        '
        Me._txtNegMomOK_7.BackColor = System.Drawing.Color.White
        Me._txtNegMomOK_7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtNegMomOK_7.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtNegMomOK_7.Location = New System.Drawing.Point(522, 270)
        Me._txtNegMomOK_7.Name = "_txtNegMomOK_7"
        Me._txtNegMomOK_7.Size = New System.Drawing.Size(59, 16)
        Me._txtNegMomOK_7.TabIndex = 572
        Me._txtNegMomOK_7.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtNegMomOK_7, "If OK, the design for negative moment is satisfactory.")
        Me._txtNegMomOK_7.Visible = False
        '
        '_txtNegMomOK_8
        '
        Me._txtNegMomOK_8.BackColor = System.Drawing.Color.White
        Me._txtNegMomOK_8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtNegMomOK_8.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtNegMomOK_8.Location = New System.Drawing.Point(581, 270)
        Me._txtNegMomOK_8.Name = "_txtNegMomOK_8"
        Me._txtNegMomOK_8.Size = New System.Drawing.Size(59, 16)
        Me._txtNegMomOK_8.TabIndex = 573
        Me._txtNegMomOK_8.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtNegMomOK_8, "If OK, the design for negative moment is satisfactory.")
        Me._txtNegMomOK_8.Visible = False
        '
        '_txtNegMomOK_9
        '
        Me._txtNegMomOK_9.BackColor = System.Drawing.Color.White
        Me._txtNegMomOK_9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtNegMomOK_9.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtNegMomOK_9.Location = New System.Drawing.Point(640, 270)
        Me._txtNegMomOK_9.Name = "_txtNegMomOK_9"
        Me._txtNegMomOK_9.Size = New System.Drawing.Size(59, 16)
        Me._txtNegMomOK_9.TabIndex = 574
        Me._txtNegMomOK_9.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtNegMomOK_9, "If OK, the design for negative moment is satisfactory.")
        Me._txtNegMomOK_9.Visible = False
        '
        '_txtNegMomOK_10
        '
        Me._txtNegMomOK_10.BackColor = System.Drawing.Color.White
        Me._txtNegMomOK_10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtNegMomOK_10.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtNegMomOK_10.Location = New System.Drawing.Point(699, 270)
        Me._txtNegMomOK_10.Name = "_txtNegMomOK_10"
        Me._txtNegMomOK_10.Size = New System.Drawing.Size(59, 16)
        Me._txtNegMomOK_10.TabIndex = 575
        Me._txtNegMomOK_10.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtNegMomOK_10, "If OK, the design for negative moment is satisfactory.")
        Me._txtNegMomOK_10.Visible = False
        '
        '_txtNegMomOK_11
        '
        Me._txtNegMomOK_11.BackColor = System.Drawing.Color.White
        Me._txtNegMomOK_11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtNegMomOK_11.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtNegMomOK_11.Location = New System.Drawing.Point(758, 270)
        Me._txtNegMomOK_11.Name = "_txtNegMomOK_11"
        Me._txtNegMomOK_11.Size = New System.Drawing.Size(59, 16)
        Me._txtNegMomOK_11.TabIndex = 576
        Me._txtNegMomOK_11.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtNegMomOK_11, "If OK, the design for negative moment is satisfactory.")
        Me._txtNegMomOK_11.Visible = False
        '
        '_txtShear_1
        '
        Me._txtShear_1.BackColor = System.Drawing.Color.White
        Me._txtShear_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtShear_1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtShear_1.Location = New System.Drawing.Point(168, 286)
        Me._txtShear_1.Name = "_txtShear_1"
        Me._txtShear_1.Size = New System.Drawing.Size(59, 16)
        Me._txtShear_1.TabIndex = 577
        Me._txtShear_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtShear_1, "The maximum vertical shear for design purposes is shown here. For band beams, val" &
        "ues are given in brackets.")
        '
        '_txtShear_2
        '
        Me._txtShear_2.BackColor = System.Drawing.Color.White
        Me._txtShear_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtShear_2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtShear_2.Location = New System.Drawing.Point(227, 286)
        Me._txtShear_2.Name = "_txtShear_2"
        Me._txtShear_2.Size = New System.Drawing.Size(59, 16)
        Me._txtShear_2.TabIndex = 578
        Me._txtShear_2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtShear_2, "The maximum vertical shear for design purposes is shown here. For band beams, val" &
        "ues are given in brackets.")
        '
        '_txtShear_3
        '
        Me._txtShear_3.BackColor = System.Drawing.Color.White
        Me._txtShear_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtShear_3.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtShear_3.Location = New System.Drawing.Point(286, 286)
        Me._txtShear_3.Name = "_txtShear_3"
        Me._txtShear_3.Size = New System.Drawing.Size(59, 16)
        Me._txtShear_3.TabIndex = 579
        Me._txtShear_3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtShear_3, "The maximum vertical shear for design purposes is shown here. For band beams, val" &
        "ues are given in brackets.")
        Me._txtShear_3.Visible = False
        '
        '_txtShear_4
        '
        Me._txtShear_4.BackColor = System.Drawing.Color.White
        Me._txtShear_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtShear_4.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtShear_4.Location = New System.Drawing.Point(345, 286)
        Me._txtShear_4.Name = "_txtShear_4"
        Me._txtShear_4.Size = New System.Drawing.Size(59, 16)
        Me._txtShear_4.TabIndex = 580
        Me._txtShear_4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtShear_4, "The maximum vertical shear for design purposes is shown here. For band beams, val" &
        "ues are given in brackets.")
        Me._txtShear_4.Visible = False
        '
        '_txtShear_5
        '
        Me._txtShear_5.BackColor = System.Drawing.Color.White
        Me._txtShear_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtShear_5.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtShear_5.Location = New System.Drawing.Point(404, 286)
        Me._txtShear_5.Name = "_txtShear_5"
        Me._txtShear_5.Size = New System.Drawing.Size(59, 16)
        Me._txtShear_5.TabIndex = 581
        Me._txtShear_5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtShear_5, "The maximum vertical shear for design purposes is shown here. For band beams, val" &
        "ues are given in brackets.")
        Me._txtShear_5.Visible = False
        '
        '_txtShear_6
        '
        Me._txtShear_6.BackColor = System.Drawing.Color.White
        Me._txtShear_6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtShear_6.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtShear_6.Location = New System.Drawing.Point(463, 286)
        Me._txtShear_6.Name = "_txtShear_6"
        Me._txtShear_6.Size = New System.Drawing.Size(59, 16)
        Me._txtShear_6.TabIndex = 582
        Me._txtShear_6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtShear_6, "The maximum vertical shear for design purposes is shown here. For band beams, val" &
        "ues are given in brackets.")
        Me._txtShear_6.Visible = False
        '
        '_txtShear_7
        '
        Me._txtShear_7.BackColor = System.Drawing.Color.White
        Me._txtShear_7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtShear_7.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtShear_7.Location = New System.Drawing.Point(522, 286)
        Me._txtShear_7.Name = "_txtShear_7"
        Me._txtShear_7.Size = New System.Drawing.Size(59, 16)
        Me._txtShear_7.TabIndex = 583
        Me._txtShear_7.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtShear_7, "The maximum vertical shear for design purposes is shown here. For band beams, val" &
        "ues are given in brackets.")
        Me._txtShear_7.Visible = False
        '
        '_txtShear_8
        '
        Me._txtShear_8.BackColor = System.Drawing.Color.White
        Me._txtShear_8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtShear_8.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtShear_8.Location = New System.Drawing.Point(581, 286)
        Me._txtShear_8.Name = "_txtShear_8"
        Me._txtShear_8.Size = New System.Drawing.Size(59, 16)
        Me._txtShear_8.TabIndex = 584
        Me._txtShear_8.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtShear_8, "The maximum vertical shear for design purposes is shown here. For band beams, val" &
        "ues are given in brackets.")
        Me._txtShear_8.Visible = False
        '
        '_txtShear_9
        '
        Me._txtShear_9.BackColor = System.Drawing.Color.White
        Me._txtShear_9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtShear_9.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtShear_9.Location = New System.Drawing.Point(640, 286)
        Me._txtShear_9.Name = "_txtShear_9"
        Me._txtShear_9.Size = New System.Drawing.Size(59, 16)
        Me._txtShear_9.TabIndex = 585
        Me._txtShear_9.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtShear_9, "The maximum vertical shear for design purposes is shown here. For band beams, val" &
        "ues are given in brackets.")
        Me._txtShear_9.Visible = False
        '
        '_txtShear_10
        '
        Me._txtShear_10.BackColor = System.Drawing.Color.White
        Me._txtShear_10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtShear_10.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtShear_10.Location = New System.Drawing.Point(699, 286)
        Me._txtShear_10.Name = "_txtShear_10"
        Me._txtShear_10.Size = New System.Drawing.Size(59, 16)
        Me._txtShear_10.TabIndex = 586
        Me._txtShear_10.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtShear_10, "The maximum vertical shear for design purposes is shown here. For band beams, val" &
        "ues are given in brackets.")
        Me._txtShear_10.Visible = False
        '
        '_txtShear_11
        '
        Me._txtShear_11.BackColor = System.Drawing.Color.White
        Me._txtShear_11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtShear_11.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtShear_11.Location = New System.Drawing.Point(758, 286)
        Me._txtShear_11.Name = "_txtShear_11"
        Me._txtShear_11.Size = New System.Drawing.Size(59, 16)
        Me._txtShear_11.TabIndex = 587
        Me._txtShear_11.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtShear_11, "The maximum vertical shear for design purposes is shown here. For band beams, val" &
        "ues are given in brackets.")
        Me._txtShear_11.Visible = False
        '
        '_txtShearCap_1
        '
        Me._txtShearCap_1.BackColor = System.Drawing.Color.White
        Me._txtShearCap_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtShearCap_1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtShearCap_1.Location = New System.Drawing.Point(168, 302)
        Me._txtShearCap_1.Name = "_txtShearCap_1"
        Me._txtShearCap_1.Size = New System.Drawing.Size(59, 16)
        Me._txtShearCap_1.TabIndex = 588
        Me._txtShearCap_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtShearCap_1, "The vertical shear capacity is given in this box.  For band beams, values are give" &
        "n in brackets.")
        '
        '_txtShearCap_2
        '
        Me._txtShearCap_2.BackColor = System.Drawing.Color.White
        Me._txtShearCap_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtShearCap_2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtShearCap_2.Location = New System.Drawing.Point(227, 302)
        Me._txtShearCap_2.Name = "_txtShearCap_2"
        Me._txtShearCap_2.Size = New System.Drawing.Size(59, 16)
        Me._txtShearCap_2.TabIndex = 589
        Me._txtShearCap_2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtShearCap_2, "The vertical shear capacity is given in this box.  For band beams, values are give" &
        "n in brackets.")
        '
        '_txtShearCap_3
        '
        Me._txtShearCap_3.BackColor = System.Drawing.Color.White
        Me._txtShearCap_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtShearCap_3.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtShearCap_3.Location = New System.Drawing.Point(286, 302)
        Me._txtShearCap_3.Name = "_txtShearCap_3"
        Me._txtShearCap_3.Size = New System.Drawing.Size(59, 16)
        Me._txtShearCap_3.TabIndex = 590
        Me._txtShearCap_3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtShearCap_3, "The vertical shear capacity is given in this box.  For band beams, values are give" &
        "n in brackets.")
        Me._txtShearCap_3.Visible = False
        '
        '_txtShearCap_4
        '
        Me._txtShearCap_4.BackColor = System.Drawing.Color.White
        Me._txtShearCap_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtShearCap_4.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtShearCap_4.Location = New System.Drawing.Point(345, 302)
        Me._txtShearCap_4.Name = "_txtShearCap_4"
        Me._txtShearCap_4.Size = New System.Drawing.Size(59, 16)
        Me._txtShearCap_4.TabIndex = 591
        Me._txtShearCap_4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtShearCap_4, "The vertical shear capacity is given in this box.  For band beams, values are give" &
        "n in brackets.")
        Me._txtShearCap_4.Visible = False
        '
        '_txtShearCap_5
        '
        Me._txtShearCap_5.BackColor = System.Drawing.Color.White
        Me._txtShearCap_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtShearCap_5.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtShearCap_5.Location = New System.Drawing.Point(404, 302)
        Me._txtShearCap_5.Name = "_txtShearCap_5"
        Me._txtShearCap_5.Size = New System.Drawing.Size(59, 16)
        Me._txtShearCap_5.TabIndex = 592
        Me._txtShearCap_5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtShearCap_5, "The vertical shear capacity is given in this box.  For band beams, values are give" &
        "n in brackets.")
        Me._txtShearCap_5.Visible = False
        '
        '_txtShearCap_6
        '
        Me._txtShearCap_6.BackColor = System.Drawing.Color.White
        Me._txtShearCap_6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtShearCap_6.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtShearCap_6.Location = New System.Drawing.Point(463, 302)
        Me._txtShearCap_6.Name = "_txtShearCap_6"
        Me._txtShearCap_6.Size = New System.Drawing.Size(59, 16)
        Me._txtShearCap_6.TabIndex = 593
        Me._txtShearCap_6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtShearCap_6, "The vertical shear capacity is given in this box.  For band beams, values are give" &
        "n in brackets.")
        Me._txtShearCap_6.Visible = False
        '
        '_txtShearCap_7
        '
        Me._txtShearCap_7.BackColor = System.Drawing.Color.White
        Me._txtShearCap_7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtShearCap_7.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtShearCap_7.Location = New System.Drawing.Point(522, 302)
        Me._txtShearCap_7.Name = "_txtShearCap_7"
        Me._txtShearCap_7.Size = New System.Drawing.Size(59, 16)
        Me._txtShearCap_7.TabIndex = 594
        Me._txtShearCap_7.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtShearCap_7, "The vertical shear capacity is given in this box.  For band beams, values are give" &
        "n in brackets.")
        Me._txtShearCap_7.Visible = False
        '
        '_txtShearCap_8
        '
        Me._txtShearCap_8.BackColor = System.Drawing.Color.White
        Me._txtShearCap_8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtShearCap_8.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtShearCap_8.Location = New System.Drawing.Point(581, 302)
        Me._txtShearCap_8.Name = "_txtShearCap_8"
        Me._txtShearCap_8.Size = New System.Drawing.Size(59, 16)
        Me._txtShearCap_8.TabIndex = 595
        Me._txtShearCap_8.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtShearCap_8, "The vertical shear capacity is given in this box.  For band beams, values are give" &
        "n in brackets.")
        Me._txtShearCap_8.Visible = False
        '
        '_txtShearCap_9
        '
        Me._txtShearCap_9.BackColor = System.Drawing.Color.White
        Me._txtShearCap_9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtShearCap_9.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtShearCap_9.Location = New System.Drawing.Point(640, 302)
        Me._txtShearCap_9.Name = "_txtShearCap_9"
        Me._txtShearCap_9.Size = New System.Drawing.Size(59, 16)
        Me._txtShearCap_9.TabIndex = 596
        Me._txtShearCap_9.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtShearCap_9, "The vertical shear capacity is given in this box.  For band beams, values are give" &
        "n in brackets.")
        Me._txtShearCap_9.Visible = False
        '
        '_txtShearCap_10
        '
        Me._txtShearCap_10.BackColor = System.Drawing.Color.White
        Me._txtShearCap_10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtShearCap_10.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtShearCap_10.Location = New System.Drawing.Point(699, 302)
        Me._txtShearCap_10.Name = "_txtShearCap_10"
        Me._txtShearCap_10.Size = New System.Drawing.Size(59, 16)
        Me._txtShearCap_10.TabIndex = 597
        Me._txtShearCap_10.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtShearCap_10, "The vertical shear capacity is given in this box.  For band beams, values are give" &
        "n in brackets.")
        Me._txtShearCap_10.Visible = False
        '
        '_txtShearCap_11
        '
        Me._txtShearCap_11.BackColor = System.Drawing.Color.White
        Me._txtShearCap_11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtShearCap_11.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtShearCap_11.Location = New System.Drawing.Point(758, 302)
        Me._txtShearCap_11.Name = "_txtShearCap_11"
        Me._txtShearCap_11.Size = New System.Drawing.Size(59, 16)
        Me._txtShearCap_11.TabIndex = 598
        Me._txtShearCap_11.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtShearCap_11, "The vertical shear capacity is given in this box.  For band beams, values are give" &
        "n in brackets.")
        Me._txtShearCap_11.Visible = False
        '
        '_txtShearOK_1
        '
        Me._txtShearOK_1.BackColor = System.Drawing.Color.White
        Me._txtShearOK_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtShearOK_1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtShearOK_1.Location = New System.Drawing.Point(168, 318)
        Me._txtShearOK_1.Name = "_txtShearOK_1"
        Me._txtShearOK_1.Size = New System.Drawing.Size(59, 16)
        Me._txtShearOK_1.TabIndex = 599
        Me._txtShearOK_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtShearOK_1, "This box shows OK if the vertical shear design is satisfactory.")
        '
        '_txtShearOK_2
        '
        Me._txtShearOK_2.BackColor = System.Drawing.Color.White
        Me._txtShearOK_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtShearOK_2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtShearOK_2.Location = New System.Drawing.Point(227, 318)
        Me._txtShearOK_2.Name = "_txtShearOK_2"
        Me._txtShearOK_2.Size = New System.Drawing.Size(59, 16)
        Me._txtShearOK_2.TabIndex = 600
        Me._txtShearOK_2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtShearOK_2, "This box shows OK if the vertical shear design is satisfactory.")
        Me._txtShearOK_2.Visible = False
        '
        '_txtShearOK_3
        '
        Me._txtShearOK_3.BackColor = System.Drawing.Color.White
        Me._txtShearOK_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtShearOK_3.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtShearOK_3.Location = New System.Drawing.Point(286, 318)
        Me._txtShearOK_3.Name = "_txtShearOK_3"
        Me._txtShearOK_3.Size = New System.Drawing.Size(59, 16)
        Me._txtShearOK_3.TabIndex = 601
        Me._txtShearOK_3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtShearOK_3, "This box shows OK if the vertical shear design is satisfactory.")
        Me._txtShearOK_3.Visible = False
        '
        '_txtShearOK_4
        '
        Me._txtShearOK_4.BackColor = System.Drawing.Color.White
        Me._txtShearOK_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtShearOK_4.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtShearOK_4.Location = New System.Drawing.Point(345, 318)
        Me._txtShearOK_4.Name = "_txtShearOK_4"
        Me._txtShearOK_4.Size = New System.Drawing.Size(59, 16)
        Me._txtShearOK_4.TabIndex = 602
        Me._txtShearOK_4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtShearOK_4, "This box shows OK if the vertical shear design is satisfactory.")
        Me._txtShearOK_4.Visible = False
        '
        '_txtShearOK_5
        '
        Me._txtShearOK_5.BackColor = System.Drawing.Color.White
        Me._txtShearOK_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtShearOK_5.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtShearOK_5.Location = New System.Drawing.Point(404, 318)
        Me._txtShearOK_5.Name = "_txtShearOK_5"
        Me._txtShearOK_5.Size = New System.Drawing.Size(59, 16)
        Me._txtShearOK_5.TabIndex = 603
        Me._txtShearOK_5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtShearOK_5, "This box shows OK if the vertical shear design is satisfactory.")
        Me._txtShearOK_5.Visible = False
        '
        '_txtShearOK_6
        '
        Me._txtShearOK_6.BackColor = System.Drawing.Color.White
        Me._txtShearOK_6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtShearOK_6.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtShearOK_6.Location = New System.Drawing.Point(463, 318)
        Me._txtShearOK_6.Name = "_txtShearOK_6"
        Me._txtShearOK_6.Size = New System.Drawing.Size(59, 16)
        Me._txtShearOK_6.TabIndex = 604
        Me._txtShearOK_6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtShearOK_6, "This box shows OK if the vertical shear design is satisfactory.")
        Me._txtShearOK_6.Visible = False
        '
        '_txtShearOK_7
        '
        Me._txtShearOK_7.BackColor = System.Drawing.Color.White
        Me._txtShearOK_7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtShearOK_7.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtShearOK_7.Location = New System.Drawing.Point(522, 318)
        Me._txtShearOK_7.Name = "_txtShearOK_7"
        Me._txtShearOK_7.Size = New System.Drawing.Size(59, 16)
        Me._txtShearOK_7.TabIndex = 605
        Me._txtShearOK_7.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtShearOK_7, "This box shows OK if the vertical shear design is satisfactory.")
        Me._txtShearOK_7.Visible = False
        '
        '_txtShearOK_8
        '
        Me._txtShearOK_8.BackColor = System.Drawing.Color.White
        Me._txtShearOK_8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtShearOK_8.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtShearOK_8.Location = New System.Drawing.Point(581, 318)
        Me._txtShearOK_8.Name = "_txtShearOK_8"
        Me._txtShearOK_8.Size = New System.Drawing.Size(59, 16)
        Me._txtShearOK_8.TabIndex = 606
        Me._txtShearOK_8.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtShearOK_8, "This box shows OK if the vertical shear design is satisfactory.")
        Me._txtShearOK_8.Visible = False
        '
        '_txtShearOK_9
        '
        Me._txtShearOK_9.BackColor = System.Drawing.Color.White
        Me._txtShearOK_9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtShearOK_9.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtShearOK_9.Location = New System.Drawing.Point(640, 318)
        Me._txtShearOK_9.Name = "_txtShearOK_9"
        Me._txtShearOK_9.Size = New System.Drawing.Size(59, 16)
        Me._txtShearOK_9.TabIndex = 607
        Me._txtShearOK_9.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtShearOK_9, "This box shows OK if the vertical shear design is satisfactory.")
        Me._txtShearOK_9.Visible = False
        '
        '_txtShearOK_10
        '
        Me._txtShearOK_10.BackColor = System.Drawing.Color.White
        Me._txtShearOK_10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtShearOK_10.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtShearOK_10.Location = New System.Drawing.Point(699, 318)
        Me._txtShearOK_10.Name = "_txtShearOK_10"
        Me._txtShearOK_10.Size = New System.Drawing.Size(59, 16)
        Me._txtShearOK_10.TabIndex = 608
        Me._txtShearOK_10.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtShearOK_10, "This box shows OK if the vertical shear design is satisfactory.")
        Me._txtShearOK_10.Visible = False
        '
        '_txtShearOK_11
        '
        Me._txtShearOK_11.BackColor = System.Drawing.Color.White
        Me._txtShearOK_11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtShearOK_11.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtShearOK_11.Location = New System.Drawing.Point(758, 318)
        Me._txtShearOK_11.Name = "_txtShearOK_11"
        Me._txtShearOK_11.Size = New System.Drawing.Size(59, 16)
        Me._txtShearOK_11.TabIndex = 609
        Me._txtShearOK_11.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtShearOK_11, "This box shows OK if the vertical shear design is satisfactory.")
        Me._txtShearOK_11.Visible = False
        '
        '_txtSlabFlexCrack_1
        '
        Me._txtSlabFlexCrack_1.BackColor = System.Drawing.Color.White
        Me._txtSlabFlexCrack_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtSlabFlexCrack_1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtSlabFlexCrack_1.Location = New System.Drawing.Point(168, 334)
        Me._txtSlabFlexCrack_1.Name = "_txtSlabFlexCrack_1"
        Me._txtSlabFlexCrack_1.Size = New System.Drawing.Size(59, 16)
        Me._txtSlabFlexCrack_1.TabIndex = 610
        Me._txtSlabFlexCrack_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtSlabFlexCrack_1, "The maximum diameter of bar and spacing of bars is given here for flexural crack c" &
        "ontrol of the slab")
        '
        '_txtSlabFlexCrack_2
        '
        Me._txtSlabFlexCrack_2.BackColor = System.Drawing.Color.White
        Me._txtSlabFlexCrack_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtSlabFlexCrack_2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtSlabFlexCrack_2.Location = New System.Drawing.Point(227, 334)
        Me._txtSlabFlexCrack_2.Name = "_txtSlabFlexCrack_2"
        Me._txtSlabFlexCrack_2.Size = New System.Drawing.Size(59, 16)
        Me._txtSlabFlexCrack_2.TabIndex = 611
        Me._txtSlabFlexCrack_2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtSlabFlexCrack_2, "The maximum diameter of bar and spacing of bars is given here for flexural crack c" &
        "ontrol of the slab")
        Me._txtSlabFlexCrack_2.Visible = False
        '
        '_txtSlabFlexCrack_3
        '
        Me._txtSlabFlexCrack_3.BackColor = System.Drawing.Color.White
        Me._txtSlabFlexCrack_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtSlabFlexCrack_3.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtSlabFlexCrack_3.Location = New System.Drawing.Point(286, 334)
        Me._txtSlabFlexCrack_3.Name = "_txtSlabFlexCrack_3"
        Me._txtSlabFlexCrack_3.Size = New System.Drawing.Size(59, 16)
        Me._txtSlabFlexCrack_3.TabIndex = 612
        Me._txtSlabFlexCrack_3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtSlabFlexCrack_3, "The maximum diameter of bar and spacing of bars is given here for flexural crack c" &
        "ontrol of the slab")
        Me._txtSlabFlexCrack_3.Visible = False
        '
        '_txtSlabFlexCrack_4
        '
        Me._txtSlabFlexCrack_4.BackColor = System.Drawing.Color.White
        Me._txtSlabFlexCrack_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtSlabFlexCrack_4.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtSlabFlexCrack_4.Location = New System.Drawing.Point(345, 334)
        Me._txtSlabFlexCrack_4.Name = "_txtSlabFlexCrack_4"
        Me._txtSlabFlexCrack_4.Size = New System.Drawing.Size(59, 16)
        Me._txtSlabFlexCrack_4.TabIndex = 613
        Me._txtSlabFlexCrack_4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtSlabFlexCrack_4, "The maximum diameter of bar and spacing of bars is given here for flexural crack c" &
        "ontrol of the slab")
        Me._txtSlabFlexCrack_4.Visible = False
        '
        '_txtSlabFlexCrack_5
        '
        Me._txtSlabFlexCrack_5.BackColor = System.Drawing.Color.White
        Me._txtSlabFlexCrack_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtSlabFlexCrack_5.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtSlabFlexCrack_5.Location = New System.Drawing.Point(404, 334)
        Me._txtSlabFlexCrack_5.Name = "_txtSlabFlexCrack_5"
        Me._txtSlabFlexCrack_5.Size = New System.Drawing.Size(59, 16)
        Me._txtSlabFlexCrack_5.TabIndex = 614
        Me._txtSlabFlexCrack_5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtSlabFlexCrack_5, "The maximum diameter of bar and spacing of bars is given here for flexural crack c" &
        "ontrol of the slab")
        Me._txtSlabFlexCrack_5.Visible = False
        '
        '_txtSlabFlexCrack_6
        '
        Me._txtSlabFlexCrack_6.BackColor = System.Drawing.Color.White
        Me._txtSlabFlexCrack_6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtSlabFlexCrack_6.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtSlabFlexCrack_6.Location = New System.Drawing.Point(463, 334)
        Me._txtSlabFlexCrack_6.Name = "_txtSlabFlexCrack_6"
        Me._txtSlabFlexCrack_6.Size = New System.Drawing.Size(59, 16)
        Me._txtSlabFlexCrack_6.TabIndex = 615
        Me._txtSlabFlexCrack_6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtSlabFlexCrack_6, "The maximum diameter of bar and spacing of bars is given here for flexural crack c" &
        "ontrol of the slab")
        Me._txtSlabFlexCrack_6.Visible = False
        '
        '_txtSlabFlexCrack_7
        '
        Me._txtSlabFlexCrack_7.BackColor = System.Drawing.Color.White
        Me._txtSlabFlexCrack_7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtSlabFlexCrack_7.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtSlabFlexCrack_7.Location = New System.Drawing.Point(522, 334)
        Me._txtSlabFlexCrack_7.Name = "_txtSlabFlexCrack_7"
        Me._txtSlabFlexCrack_7.Size = New System.Drawing.Size(59, 16)
        Me._txtSlabFlexCrack_7.TabIndex = 616
        Me._txtSlabFlexCrack_7.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtSlabFlexCrack_7, "The maximum diameter of bar and spacing of bars is given here for flexural crack c" &
        "ontrol of the slab")
        Me._txtSlabFlexCrack_7.Visible = False
        '
        '_txtSlabFlexCrack_8
        '
        Me._txtSlabFlexCrack_8.BackColor = System.Drawing.Color.White
        Me._txtSlabFlexCrack_8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtSlabFlexCrack_8.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtSlabFlexCrack_8.Location = New System.Drawing.Point(581, 334)
        Me._txtSlabFlexCrack_8.Name = "_txtSlabFlexCrack_8"
        Me._txtSlabFlexCrack_8.Size = New System.Drawing.Size(59, 16)
        Me._txtSlabFlexCrack_8.TabIndex = 617
        Me._txtSlabFlexCrack_8.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtSlabFlexCrack_8, "The maximum diameter of bar and spacing of bars is given here for flexural crack c" &
        "ontrol of the slab")
        Me._txtSlabFlexCrack_8.Visible = False
        '
        '_txtSlabFlexCrack_9
        '
        Me._txtSlabFlexCrack_9.BackColor = System.Drawing.Color.White
        Me._txtSlabFlexCrack_9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtSlabFlexCrack_9.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtSlabFlexCrack_9.Location = New System.Drawing.Point(640, 334)
        Me._txtSlabFlexCrack_9.Name = "_txtSlabFlexCrack_9"
        Me._txtSlabFlexCrack_9.Size = New System.Drawing.Size(59, 16)
        Me._txtSlabFlexCrack_9.TabIndex = 618
        Me._txtSlabFlexCrack_9.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtSlabFlexCrack_9, "The maximum diameter of bar and spacing of bars is given here for flexural crack c" &
        "ontrol of the slab")
        Me._txtSlabFlexCrack_9.Visible = False
        '
        '_txtSlabFlexCrack_10
        '
        Me._txtSlabFlexCrack_10.BackColor = System.Drawing.Color.White
        Me._txtSlabFlexCrack_10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtSlabFlexCrack_10.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtSlabFlexCrack_10.Location = New System.Drawing.Point(699, 334)
        Me._txtSlabFlexCrack_10.Name = "_txtSlabFlexCrack_10"
        Me._txtSlabFlexCrack_10.Size = New System.Drawing.Size(59, 16)
        Me._txtSlabFlexCrack_10.TabIndex = 619
        Me._txtSlabFlexCrack_10.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtSlabFlexCrack_10, "The maximum diameter of bar and spacing of bars is given here for flexural crack c" &
        "ontrol of the slab")
        Me._txtSlabFlexCrack_10.Visible = False
        '
        '_txtSlabFlexCrack_11
        '
        Me._txtSlabFlexCrack_11.BackColor = System.Drawing.Color.White
        Me._txtSlabFlexCrack_11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtSlabFlexCrack_11.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtSlabFlexCrack_11.Location = New System.Drawing.Point(758, 334)
        Me._txtSlabFlexCrack_11.Name = "_txtSlabFlexCrack_11"
        Me._txtSlabFlexCrack_11.Size = New System.Drawing.Size(59, 16)
        Me._txtSlabFlexCrack_11.TabIndex = 620
        Me._txtSlabFlexCrack_11.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtSlabFlexCrack_11, "The maximum diameter of bar and spacing of bars is given here for flexural crack c" &
        "ontrol of the slab")
        Me._txtSlabFlexCrack_11.Visible = False
        '
        '_txtBeamFlexCrack_1
        '
        Me._txtBeamFlexCrack_1.BackColor = System.Drawing.Color.White
        Me._txtBeamFlexCrack_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtBeamFlexCrack_1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtBeamFlexCrack_1.Location = New System.Drawing.Point(168, 366)
        Me._txtBeamFlexCrack_1.Name = "_txtBeamFlexCrack_1"
        Me._txtBeamFlexCrack_1.Size = New System.Drawing.Size(59, 16)
        Me._txtBeamFlexCrack_1.TabIndex = 632
        Me._txtBeamFlexCrack_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtBeamFlexCrack_1, "The maximum diameter of bar and spacing of bars is given here for flexural crack c" &
        "ontrol of the band beam")
        Me._txtBeamFlexCrack_1.Visible = False
        '
        '_txtBeamFlexCrack_2
        '
        Me._txtBeamFlexCrack_2.BackColor = System.Drawing.Color.White
        Me._txtBeamFlexCrack_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtBeamFlexCrack_2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtBeamFlexCrack_2.Location = New System.Drawing.Point(227, 366)
        Me._txtBeamFlexCrack_2.Name = "_txtBeamFlexCrack_2"
        Me._txtBeamFlexCrack_2.Size = New System.Drawing.Size(59, 16)
        Me._txtBeamFlexCrack_2.TabIndex = 633
        Me._txtBeamFlexCrack_2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtBeamFlexCrack_2, "The maximum diameter of bar and spacing of bars is given here for flexural crack c" &
        "ontrol of the band beam")
        Me._txtBeamFlexCrack_2.Visible = False
        '
        '_txtBeamFlexCrack_3
        '
        Me._txtBeamFlexCrack_3.BackColor = System.Drawing.Color.White
        Me._txtBeamFlexCrack_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtBeamFlexCrack_3.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtBeamFlexCrack_3.Location = New System.Drawing.Point(286, 366)
        Me._txtBeamFlexCrack_3.Name = "_txtBeamFlexCrack_3"
        Me._txtBeamFlexCrack_3.Size = New System.Drawing.Size(59, 16)
        Me._txtBeamFlexCrack_3.TabIndex = 634
        Me._txtBeamFlexCrack_3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtBeamFlexCrack_3, "The maximum diameter of bar and spacing of bars is given here for flexural crack c" &
        "ontrol of the band beam")
        Me._txtBeamFlexCrack_3.Visible = False
        '
        '_txtBeamFlexCrack_4
        '
        Me._txtBeamFlexCrack_4.BackColor = System.Drawing.Color.White
        Me._txtBeamFlexCrack_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtBeamFlexCrack_4.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtBeamFlexCrack_4.Location = New System.Drawing.Point(345, 366)
        Me._txtBeamFlexCrack_4.Name = "_txtBeamFlexCrack_4"
        Me._txtBeamFlexCrack_4.Size = New System.Drawing.Size(59, 16)
        Me._txtBeamFlexCrack_4.TabIndex = 635
        Me._txtBeamFlexCrack_4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtBeamFlexCrack_4, "The maximum diameter of bar and spacing of bars is given here for flexural crack c" &
        "ontrol of the band beam")
        Me._txtBeamFlexCrack_4.Visible = False
        '
        '_txtBeamFlexCrack_5
        '
        Me._txtBeamFlexCrack_5.BackColor = System.Drawing.Color.White
        Me._txtBeamFlexCrack_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtBeamFlexCrack_5.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtBeamFlexCrack_5.Location = New System.Drawing.Point(404, 366)
        Me._txtBeamFlexCrack_5.Name = "_txtBeamFlexCrack_5"
        Me._txtBeamFlexCrack_5.Size = New System.Drawing.Size(59, 16)
        Me._txtBeamFlexCrack_5.TabIndex = 636
        Me._txtBeamFlexCrack_5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtBeamFlexCrack_5, "The maximum diameter of bar and spacing of bars is given here for flexural crack c" &
        "ontrol of the band beam")
        Me._txtBeamFlexCrack_5.Visible = False
        '
        '_txtBeamFlexCrack_6
        '
        Me._txtBeamFlexCrack_6.BackColor = System.Drawing.Color.White
        Me._txtBeamFlexCrack_6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtBeamFlexCrack_6.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtBeamFlexCrack_6.Location = New System.Drawing.Point(463, 366)
        Me._txtBeamFlexCrack_6.Name = "_txtBeamFlexCrack_6"
        Me._txtBeamFlexCrack_6.Size = New System.Drawing.Size(59, 16)
        Me._txtBeamFlexCrack_6.TabIndex = 637
        Me._txtBeamFlexCrack_6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtBeamFlexCrack_6, "The maximum diameter of bar and spacing of bars is given here for flexural crack c" &
        "ontrol of the band beam")
        Me._txtBeamFlexCrack_6.Visible = False
        '
        '_txtBeamFlexCrack_7
        '
        Me._txtBeamFlexCrack_7.BackColor = System.Drawing.Color.White
        Me._txtBeamFlexCrack_7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtBeamFlexCrack_7.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtBeamFlexCrack_7.Location = New System.Drawing.Point(522, 366)
        Me._txtBeamFlexCrack_7.Name = "_txtBeamFlexCrack_7"
        Me._txtBeamFlexCrack_7.Size = New System.Drawing.Size(59, 16)
        Me._txtBeamFlexCrack_7.TabIndex = 638
        Me._txtBeamFlexCrack_7.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtBeamFlexCrack_7, "The maximum diameter of bar and spacing of bars is given here for flexural crack c" &
        "ontrol of the band beam")
        Me._txtBeamFlexCrack_7.Visible = False
        '
        '_txtBeamFlexCrack_8
        '
        Me._txtBeamFlexCrack_8.BackColor = System.Drawing.Color.White
        Me._txtBeamFlexCrack_8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtBeamFlexCrack_8.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtBeamFlexCrack_8.Location = New System.Drawing.Point(581, 366)
        Me._txtBeamFlexCrack_8.Name = "_txtBeamFlexCrack_8"
        Me._txtBeamFlexCrack_8.Size = New System.Drawing.Size(59, 16)
        Me._txtBeamFlexCrack_8.TabIndex = 639
        Me._txtBeamFlexCrack_8.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtBeamFlexCrack_8, "The maximum diameter of bar and spacing of bars is given here for flexural crack c" &
        "ontrol of the band beam")
        Me._txtBeamFlexCrack_8.Visible = False
        '
        '_txtBeamFlexCrack_9
        '
        Me._txtBeamFlexCrack_9.BackColor = System.Drawing.Color.White
        Me._txtBeamFlexCrack_9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtBeamFlexCrack_9.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtBeamFlexCrack_9.Location = New System.Drawing.Point(640, 366)
        Me._txtBeamFlexCrack_9.Name = "_txtBeamFlexCrack_9"
        Me._txtBeamFlexCrack_9.Size = New System.Drawing.Size(59, 16)
        Me._txtBeamFlexCrack_9.TabIndex = 640
        Me._txtBeamFlexCrack_9.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtBeamFlexCrack_9, "The maximum diameter of bar and spacing of bars is given here for flexural crack c" &
        "ontrol of the band beam")
        Me._txtBeamFlexCrack_9.Visible = False
        '
        '_txtBeamFlexCrack_10
        '
        Me._txtBeamFlexCrack_10.BackColor = System.Drawing.Color.White
        Me._txtBeamFlexCrack_10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    End Sub
End Class
