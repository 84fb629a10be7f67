Imports System.Drawing.Drawing2D
Imports Microsoft.VisualBasic.PowerPacks
Partial Public Class CompDesign
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        '
        '_txtDef_3
        '
        Me._txtDef_3.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtDef_3.Location = New System.Drawing.Point(319, 491)
        Me._txtDef_3.Name = "_txtDef_3"
        Me._txtDef_3.Size = New System.Drawing.Size(59, 16)
        Me._txtDef_3.TabIndex = 475
        Me._txtDef_3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtDef_3, "The long term deflection values are shown here")
        Me._txtDef_3.Visible = False
        '
        '_txtDef_4
        '
        Me._txtDef_4.BackColor = System.Drawing.Color.White
        Me._txtDef_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtDef_4.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtDef_4.Location = New System.Drawing.Point(378, 491)
        Me._txtDef_4.Name = "_txtDef_4"
        Me._txtDef_4.Size = New System.Drawing.Size(59, 16)
        Me._txtDef_4.TabIndex = 476
        Me._txtDef_4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtDef_4, "The long term deflection values are shown here")
        Me._txtDef_4.Visible = False
        '
        '_txtDef_5
        '
        Me._txtDef_5.BackColor = System.Drawing.Color.White
        Me._txtDef_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtDef_5.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtDef_5.Location = New System.Drawing.Point(437, 491)
        Me._txtDef_5.Name = "_txtDef_5"
        Me._txtDef_5.Size = New System.Drawing.Size(59, 16)
        Me._txtDef_5.TabIndex = 477
        Me._txtDef_5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtDef_5, "The long term deflection values are shown here")
        Me._txtDef_5.Visible = False
        '
        '_txtDef_6
        '
        Me._txtDef_6.BackColor = System.Drawing.Color.White
        Me._txtDef_6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtDef_6.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtDef_6.Location = New System.Drawing.Point(496, 491)
        Me._txtDef_6.Name = "_txtDef_6"
        Me._txtDef_6.Size = New System.Drawing.Size(59, 16)
        Me._txtDef_6.TabIndex = 478
        Me._txtDef_6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtDef_6, "The long term deflection values are shown here")
        Me._txtDef_6.Visible = False
        '
        '_txtDef_7
        '
        Me._txtDef_7.BackColor = System.Drawing.Color.White
        Me._txtDef_7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtDef_7.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtDef_7.Location = New System.Drawing.Point(555, 491)
        Me._txtDef_7.Name = "_txtDef_7"
        Me._txtDef_7.Size = New System.Drawing.Size(59, 16)
        Me._txtDef_7.TabIndex = 479
        Me._txtDef_7.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtDef_7, "The long term deflection values are shown here")
        Me._txtDef_7.Visible = False
        '
        '_txtDef_8
        '
        Me._txtDef_8.BackColor = System.Drawing.Color.White
        Me._txtDef_8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtDef_8.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtDef_8.Location = New System.Drawing.Point(614, 491)
        Me._txtDef_8.Name = "_txtDef_8"
        Me._txtDef_8.Size = New System.Drawing.Size(59, 16)
        Me._txtDef_8.TabIndex = 480
        Me._txtDef_8.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtDef_8, "The long term deflection values are shown here")
        Me._txtDef_8.Visible = False
        '
        '_txtDef_9
        '
        Me._txtDef_9.BackColor = System.Drawing.Color.White
        Me._txtDef_9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtDef_9.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtDef_9.Location = New System.Drawing.Point(673, 491)
        Me._txtDef_9.Name = "_txtDef_9"
        Me._txtDef_9.Size = New System.Drawing.Size(59, 16)
        Me._txtDef_9.TabIndex = 481
        Me._txtDef_9.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtDef_9, "The long term deflection values are shown here")
        Me._txtDef_9.Visible = False
        '
        '_txtDef_10
        '
        Me._txtDef_10.BackColor = System.Drawing.Color.White
        Me._txtDef_10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtDef_10.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtDef_10.Location = New System.Drawing.Point(732, 491)
        Me._txtDef_10.Name = "_txtDef_10"
        Me._txtDef_10.Size = New System.Drawing.Size(59, 16)
        Me._txtDef_10.TabIndex = 482
        Me._txtDef_10.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtDef_10, "The long term deflection values are shown here")
        Me._txtDef_10.Visible = False
        '
        '_txtMaxDef1_1
        '
        Me._txtMaxDef1_1.BackColor = System.Drawing.Color.White
        Me._txtMaxDef1_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtMaxDef1_1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtMaxDef1_1.Location = New System.Drawing.Point(201, 507)
        Me._txtMaxDef1_1.Name = "_txtMaxDef1_1"
        Me._txtMaxDef1_1.Size = New System.Drawing.Size(59, 16)
        Me._txtMaxDef1_1.TabIndex = 483
        Me._txtMaxDef1_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtMaxDef1_1, "The maximum deflection allowed is given here")
        '
        '_txtMaxDef1_2
        '
        Me._txtMaxDef1_2.BackColor = System.Drawing.Color.White
        Me._txtMaxDef1_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtMaxDef1_2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtMaxDef1_2.Location = New System.Drawing.Point(260, 507)
        Me._txtMaxDef1_2.Name = "_txtMaxDef1_2"
        Me._txtMaxDef1_2.Size = New System.Drawing.Size(59, 16)
        Me._txtMaxDef1_2.TabIndex = 484
        Me._txtMaxDef1_2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtMaxDef1_2, "The maximum deflection allowed is given here")
        Me._txtMaxDef1_2.Visible = False
        '
        '_txtMaxDef1_3
        '
        Me._txtMaxDef1_3.BackColor = System.Drawing.Color.White
        Me._txtMaxDef1_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtMaxDef1_3.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtMaxDef1_3.Location = New System.Drawing.Point(319, 507)
        Me._txtMaxDef1_3.Name = "_txtMaxDef1_3"
        Me._txtMaxDef1_3.Size = New System.Drawing.Size(59, 16)
        Me._txtMaxDef1_3.TabIndex = 485
        Me._txtMaxDef1_3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtMaxDef1_3, "The maximum deflection allowed is given here")
        Me._txtMaxDef1_3.Visible = False
        '
        '_txtMaxDef1_4
        '
        Me._txtMaxDef1_4.BackColor = System.Drawing.Color.White
        Me._txtMaxDef1_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtMaxDef1_4.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtMaxDef1_4.Location = New System.Drawing.Point(378, 507)
        Me._txtMaxDef1_4.Name = "_txtMaxDef1_4"
        Me._txtMaxDef1_4.Size = New System.Drawing.Size(59, 16)
        Me._txtMaxDef1_4.TabIndex = 486
        Me._txtMaxDef1_4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtMaxDef1_4, "The maximum deflection allowed is given here")
        Me._txtMaxDef1_4.Visible = False
        '
        '_txtMaxDef1_5
        '
        Me._txtMaxDef1_5.BackColor = System.Drawing.Color.White
        Me._txtMaxDef1_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtMaxDef1_5.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtMaxDef1_5.Location = New System.Drawing.Point(437, 507)
        Me._txtMaxDef1_5.Name = "_txtMaxDef1_5"
        Me._txtMaxDef1_5.Size = New System.Drawing.Size(59, 16)
        Me._txtMaxDef1_5.TabIndex = 487
        Me._txtMaxDef1_5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtMaxDef1_5, "The maximum deflection allowed is given here")
        Me._txtMaxDef1_5.Visible = False
        '
        '_txtMaxDef1_6
        '
        Me._txtMaxDef1_6.BackColor = System.Drawing.Color.White
        Me._txtMaxDef1_6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtMaxDef1_6.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtMaxDef1_6.Location = New System.Drawing.Point(496, 507)
        Me._txtMaxDef1_6.Name = "_txtMaxDef1_6"
        Me._txtMaxDef1_6.Size = New System.Drawing.Size(59, 16)
        Me._txtMaxDef1_6.TabIndex = 488
        Me._txtMaxDef1_6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtMaxDef1_6, "The maximum deflection allowed is given here")
        Me._txtMaxDef1_6.Visible = False
        '
        '_txtMaxDef1_7
        '
        Me._txtMaxDef1_7.BackColor = System.Drawing.Color.White
        Me._txtMaxDef1_7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtMaxDef1_7.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtMaxDef1_7.Location = New System.Drawing.Point(555, 507)
        Me._txtMaxDef1_7.Name = "_txtMaxDef1_7"
        Me._txtMaxDef1_7.Size = New System.Drawing.Size(59, 16)
        Me._txtMaxDef1_7.TabIndex = 489
        Me._txtMaxDef1_7.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtMaxDef1_7, "The maximum deflection allowed is given here")
        Me._txtMaxDef1_7.Visible = False
        '
        '_txtMaxDef1_8
        '
        Me._txtMaxDef1_8.BackColor = System.Drawing.Color.White
        Me._txtMaxDef1_8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtMaxDef1_8.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtMaxDef1_8.Location = New System.Drawing.Point(614, 507)
        Me._txtMaxDef1_8.Name = "_txtMaxDef1_8"
        Me._txtMaxDef1_8.Size = New System.Drawing.Size(59, 16)
        Me._txtMaxDef1_8.TabIndex = 490
        Me._txtMaxDef1_8.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtMaxDef1_8, "The maximum deflection allowed is given here")
        Me._txtMaxDef1_8.Visible = False
        '
        '_txtMaxDef1_9
        '
        Me._txtMaxDef1_9.BackColor = System.Drawing.Color.White
        Me._txtMaxDef1_9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtMaxDef1_9.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtMaxDef1_9.Location = New System.Drawing.Point(673, 507)
        Me._txtMaxDef1_9.Name = "_txtMaxDef1_9"
        Me._txtMaxDef1_9.Size = New System.Drawing.Size(59, 16)
        Me._txtMaxDef1_9.TabIndex = 491
        Me._txtMaxDef1_9.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtMaxDef1_9, "The maximum deflection allowed is given here")
        Me._txtMaxDef1_9.Visible = False
        '
        '_txtMaxDef1_10
        '
        Me._txtMaxDef1_10.BackColor = System.Drawing.Color.White
        Me._txtMaxDef1_10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtMaxDef1_10.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtMaxDef1_10.Location = New System.Drawing.Point(732, 507)
        Me._txtMaxDef1_10.Name = "_txtMaxDef1_10"
        Me._txtMaxDef1_10.Size = New System.Drawing.Size(59, 16)
        Me._txtMaxDef1_10.TabIndex = 492
        Me._txtMaxDef1_10.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtMaxDef1_10, "The maximum deflection allowed is given here")
        Me._txtMaxDef1_10.Visible = False
        '
        '_txtCompositeDefOK_1
        '
        Me._txtCompositeDefOK_1.BackColor = System.Drawing.Color.White
        Me._txtCompositeDefOK_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtCompositeDefOK_1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtCompositeDefOK_1.Location = New System.Drawing.Point(201, 523)
        Me._txtCompositeDefOK_1.Name = "_txtCompositeDefOK_1"
        Me._txtCompositeDefOK_1.Size = New System.Drawing.Size(59, 16)
        Me._txtCompositeDefOK_1.TabIndex = 493
        Me._txtCompositeDefOK_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtCompositeDefOK_1, "This box gives OK when the deflection design is satisfactory.")
        '
        '_txtCompositeDefOK_2
        '
        Me._txtCompositeDefOK_2.BackColor = System.Drawing.Color.White
        Me._txtCompositeDefOK_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtCompositeDefOK_2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtCompositeDefOK_2.Location = New System.Drawing.Point(260, 523)
        Me._txtCompositeDefOK_2.Name = "_txtCompositeDefOK_2"
        Me._txtCompositeDefOK_2.Size = New System.Drawing.Size(59, 16)
        Me._txtCompositeDefOK_2.TabIndex = 494
        Me._txtCompositeDefOK_2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtCompositeDefOK_2, "This box gives OK when the deflection design is satisfactory.")
        '
        '_txtCompositeDefOK_3
        '
        Me._txtCompositeDefOK_3.BackColor = System.Drawing.Color.White
        Me._txtCompositeDefOK_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtCompositeDefOK_3.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtCompositeDefOK_3.Location = New System.Drawing.Point(319, 523)
        Me._txtCompositeDefOK_3.Name = "_txtCompositeDefOK_3"
        Me._txtCompositeDefOK_3.Size = New System.Drawing.Size(59, 16)
        Me._txtCompositeDefOK_3.TabIndex = 495
        Me._txtCompositeDefOK_3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtCompositeDefOK_3, "This box gives OK when the deflection design is satisfactory.")
        '
        '_txtCompositeDefOK_4
        '
        Me._txtCompositeDefOK_4.BackColor = System.Drawing.Color.White
        Me._txtCompositeDefOK_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtCompositeDefOK_4.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtCompositeDefOK_4.Location = New System.Drawing.Point(378, 523)
        Me._txtCompositeDefOK_4.Name = "_txtCompositeDefOK_4"
        Me._txtCompositeDefOK_4.Size = New System.Drawing.Size(59, 16)
        Me._txtCompositeDefOK_4.TabIndex = 496
        Me._txtCompositeDefOK_4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtCompositeDefOK_4, "This box gives OK when the deflection design is satisfactory.")
        '
        '_txtCompositeDefOK_5
        '
        Me._txtCompositeDefOK_5.BackColor = System.Drawing.Color.White
        Me._txtCompositeDefOK_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtCompositeDefOK_5.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtCompositeDefOK_5.Location = New System.Drawing.Point(437, 523)
        Me._txtCompositeDefOK_5.Name = "_txtCompositeDefOK_5"
        Me._txtCompositeDefOK_5.Size = New System.Drawing.Size(59, 16)
        Me._txtCompositeDefOK_5.TabIndex = 497
        Me._txtCompositeDefOK_5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtCompositeDefOK_5, "This box gives OK when the deflection design is satisfactory.")
        '
        '_txtCompositeDefOK_6
        '
        Me._txtCompositeDefOK_6.BackColor = System.Drawing.Color.White
        Me._txtCompositeDefOK_6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtCompositeDefOK_6.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtCompositeDefOK_6.Location = New System.Drawing.Point(496, 523)
        Me._txtCompositeDefOK_6.Name = "_txtCompositeDefOK_6"
        Me._txtCompositeDefOK_6.Size = New System.Drawing.Size(59, 16)
        Me._txtCompositeDefOK_6.TabIndex = 498
        Me._txtCompositeDefOK_6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtCompositeDefOK_6, "This box gives OK when the deflection design is satisfactory.")
        '
        '_txtCompositeDefOK_7
        '
        Me._txtCompositeDefOK_7.BackColor = System.Drawing.Color.White
        Me._txtCompositeDefOK_7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtCompositeDefOK_7.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtCompositeDefOK_7.Location = New System.Drawing.Point(555, 523)
        Me._txtCompositeDefOK_7.Name = "_txtCompositeDefOK_7"
        Me._txtCompositeDefOK_7.Size = New System.Drawing.Size(59, 16)
        Me._txtCompositeDefOK_7.TabIndex = 499
        Me._txtCompositeDefOK_7.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtCompositeDefOK_7, "This box gives OK when the deflection design is satisfactory.")
        '
        '_txtCompositeDefOK_8
        '
        Me._txtCompositeDefOK_8.BackColor = System.Drawing.Color.White
        Me._txtCompositeDefOK_8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtCompositeDefOK_8.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtCompositeDefOK_8.Location = New System.Drawing.Point(614, 523)
        Me._txtCompositeDefOK_8.Name = "_txtCompositeDefOK_8"
        Me._txtCompositeDefOK_8.Size = New System.Drawing.Size(59, 16)
        Me._txtCompositeDefOK_8.TabIndex = 500
        Me._txtCompositeDefOK_8.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtCompositeDefOK_8, "This box gives OK when the deflection design is satisfactory.")
        '
        '_txtCompositeDefOK_9
        '
        Me._txtCompositeDefOK_9.BackColor = System.Drawing.Color.White
        Me._txtCompositeDefOK_9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtCompositeDefOK_9.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtCompositeDefOK_9.Location = New System.Drawing.Point(673, 523)
        Me._txtCompositeDefOK_9.Name = "_txtCompositeDefOK_9"
        Me._txtCompositeDefOK_9.Size = New System.Drawing.Size(59, 16)
        Me._txtCompositeDefOK_9.TabIndex = 501
        Me._txtCompositeDefOK_9.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtCompositeDefOK_9, "This box gives OK when the deflection design is satisfactory.")
        '
        '_txtCompositeDefOK_10
        '
        Me._txtCompositeDefOK_10.BackColor = System.Drawing.Color.White
        Me._txtCompositeDefOK_10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtCompositeDefOK_10.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtCompositeDefOK_10.Location = New System.Drawing.Point(732, 523)
        Me._txtCompositeDefOK_10.Name = "_txtCompositeDefOK_10"
        Me._txtCompositeDefOK_10.Size = New System.Drawing.Size(59, 16)
        Me._txtCompositeDefOK_10.TabIndex = 502
        Me._txtCompositeDefOK_10.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtCompositeDefOK_10, "This box gives OK when the deflection design is satisfactory.")
        '
        '_txtPunchShear_1
        '
        Me._txtPunchShear_1.BackColor = System.Drawing.Color.White
        Me._txtPunchShear_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtPunchShear_1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPunchShear_1.Location = New System.Drawing.Point(227, 410)
        Me._txtPunchShear_1.Name = "_txtPunchShear_1"
        Me._txtPunchShear_1.Size = New System.Drawing.Size(54, 16)
        Me._txtPunchShear_1.TabIndex = 503
        Me._txtPunchShear_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtPunchShear_1, "The maximum punching shear force is given here")
        Me._txtPunchShear_1.Visible = False
        '
        '_txtPunchShear_2
        '
        Me._txtPunchShear_2.BackColor = System.Drawing.Color.White
        Me._txtPunchShear_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtPunchShear_2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPunchShear_2.Location = New System.Drawing.Point(281, 410)
        Me._txtPunchShear_2.Name = "_txtPunchShear_2"
        Me._txtPunchShear_2.Size = New System.Drawing.Size(54, 16)
        Me._txtPunchShear_2.TabIndex = 504
        Me._txtPunchShear_2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtPunchShear_2, "The maximum punching shear force is given here")
        Me._txtPunchShear_2.Visible = False
        '
        '_txtPunchShear_3
        '
        Me._txtPunchShear_3.BackColor = System.Drawing.Color.White
        Me._txtPunchShear_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtPunchShear_3.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPunchShear_3.Location = New System.Drawing.Point(335, 410)
        Me._txtPunchShear_3.Name = "_txtPunchShear_3"
        Me._txtPunchShear_3.Size = New System.Drawing.Size(54, 16)
        Me._txtPunchShear_3.TabIndex = 505
        Me._txtPunchShear_3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtPunchShear_3, "The maximum punching shear force is given here")
        Me._txtPunchShear_3.Visible = False
        '
        '_txtPunchShear_4
        '
        Me._txtPunchShear_4.BackColor = System.Drawing.Color.White
        Me._txtPunchShear_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtPunchShear_4.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPunchShear_4.Location = New System.Drawing.Point(389, 410)
        Me._txtPunchShear_4.Name = "_txtPunchShear_4"
        Me._txtPunchShear_4.Size = New System.Drawing.Size(54, 16)
        Me._txtPunchShear_4.TabIndex = 506
        Me._txtPunchShear_4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtPunchShear_4, "The maximum punching shear force is given here")
        Me._txtPunchShear_4.Visible = False
        '
        '_txtPunchShear_5
        '
        Me._txtPunchShear_5.BackColor = System.Drawing.Color.White
        Me._txtPunchShear_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtPunchShear_5.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPunchShear_5.Location = New System.Drawing.Point(443, 410)
        Me._txtPunchShear_5.Name = "_txtPunchShear_5"
        Me._txtPunchShear_5.Size = New System.Drawing.Size(54, 16)
        Me._txtPunchShear_5.TabIndex = 507
        Me._txtPunchShear_5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtPunchShear_5, "The maximum punching shear force is given here")
        Me._txtPunchShear_5.Visible = False
        '
        '_txtPunchShear_6
        '
        Me._txtPunchShear_6.BackColor = System.Drawing.Color.White
        Me._txtPunchShear_6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtPunchShear_6.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPunchShear_6.Location = New System.Drawing.Point(497, 410)
        Me._txtPunchShear_6.Name = "_txtPunchShear_6"
        Me._txtPunchShear_6.Size = New System.Drawing.Size(54, 16)
        Me._txtPunchShear_6.TabIndex = 508
        Me._txtPunchShear_6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtPunchShear_6, "The maximum punching shear force is given here")
        Me._txtPunchShear_6.Visible = False
        '
        '_txtPunchShear_7
        '
        Me._txtPunchShear_7.BackColor = System.Drawing.Color.White
        Me._txtPunchShear_7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtPunchShear_7.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPunchShear_7.Location = New System.Drawing.Point(551, 410)
        Me._txtPunchShear_7.Name = "_txtPunchShear_7"
        Me._txtPunchShear_7.Size = New System.Drawing.Size(54, 16)
        Me._txtPunchShear_7.TabIndex = 509
        Me._txtPunchShear_7.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtPunchShear_7, "The maximum punching shear force is given here")
        Me._txtPunchShear_7.Visible = False
        '
        '_txtPunchShear_8
        '
        Me._txtPunchShear_8.BackColor = System.Drawing.Color.White
        Me._txtPunchShear_8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtPunchShear_8.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPunchShear_8.Location = New System.Drawing.Point(605, 410)
        Me._txtPunchShear_8.Name = "_txtPunchShear_8"
        Me._txtPunchShear_8.Size = New System.Drawing.Size(54, 16)
        Me._txtPunchShear_8.TabIndex = 510
        Me._txtPunchShear_8.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtPunchShear_8, "The maximum punching shear force is given here")
        Me._txtPunchShear_8.Visible = False
        '
        '_txtPunchShear_9
        '
        Me._txtPunchShear_9.BackColor = System.Drawing.Color.White
        Me._txtPunchShear_9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtPunchShear_9.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPunchShear_9.Location = New System.Drawing.Point(659, 410)
        Me._txtPunchShear_9.Name = "_txtPunchShear_9"
        Me._txtPunchShear_9.Size = New System.Drawing.Size(54, 16)
        Me._txtPunchShear_9.TabIndex = 511
        Me._txtPunchShear_9.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtPunchShear_9, "The maximum punching shear force is given here")
        Me._txtPunchShear_9.Visible = False
        '
        '_txtPunchShear_10
        '
        Me._txtPunchShear_10.BackColor = System.Drawing.Color.White
        Me._txtPunchShear_10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtPunchShear_10.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPunchShear_10.Location = New System.Drawing.Point(713, 410)
        Me._txtPunchShear_10.Name = "_txtPunchShear_10"
        Me._txtPunchShear_10.Size = New System.Drawing.Size(54, 16)
        Me._txtPunchShear_10.TabIndex = 512
        Me._txtPunchShear_10.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtPunchShear_10, "The maximum punching shear force is given here")
        Me._txtPunchShear_10.Visible = False
        '
        '_txtPunchShearCap_1
        '
        Me._txtPunchShearCap_1.BackColor = System.Drawing.Color.White
        Me._txtPunchShearCap_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtPunchShearCap_1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPunchShearCap_1.Location = New System.Drawing.Point(227, 426)
        Me._txtPunchShearCap_1.Name = "_txtPunchShearCap_1"
        Me._txtPunchShearCap_1.Size = New System.Drawing.Size(54, 16)
        Me._txtPunchShearCap_1.TabIndex = 513
        Me._txtPunchShearCap_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtPunchShearCap_1, "The punching shear capacity is shown here")
        Me._txtPunchShearCap_1.Visible = False
        '
        '_txtPunchShearCap_2
        '
        Me._txtPunchShearCap_2.BackColor = System.Drawing.Color.White
        Me._txtPunchShearCap_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtPunchShearCap_2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPunchShearCap_2.Location = New System.Drawing.Point(281, 426)
        Me._txtPunchShearCap_2.Name = "_txtPunchShearCap_2"
        Me._txtPunchShearCap_2.Size = New System.Drawing.Size(54, 16)
        Me._txtPunchShearCap_2.TabIndex = 514
        Me._txtPunchShearCap_2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtPunchShearCap_2, "The punching shear capacity is shown here")
        Me._txtPunchShearCap_2.Visible = False
        '
        '_txtPunchShearCap_3
        '
        Me._txtPunchShearCap_3.BackColor = System.Drawing.Color.White
        Me._txtPunchShearCap_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtPunchShearCap_3.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPunchShearCap_3.Location = New System.Drawing.Point(335, 426)
        Me._txtPunchShearCap_3.Name = "_txtPunchShearCap_3"
        Me._txtPunchShearCap_3.Size = New System.Drawing.Size(54, 16)
        Me._txtPunchShearCap_3.TabIndex = 515
        Me._txtPunchShearCap_3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtPunchShearCap_3, "The punching shear capacity is shown here")
        Me._txtPunchShearCap_3.Visible = False
        '
        '_txtPunchShearCap_4
        '
        Me._txtPunchShearCap_4.BackColor = System.Drawing.Color.White
        Me._txtPunchShearCap_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtPunchShearCap_4.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPunchShearCap_4.Location = New System.Drawing.Point(389, 426)
        Me._txtPunchShearCap_4.Name = "_txtPunchShearCap_4"
        Me._txtPunchShearCap_4.Size = New System.Drawing.Size(54, 16)
        Me._txtPunchShearCap_4.TabIndex = 516
        Me._txtPunchShearCap_4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtPunchShearCap_4, "The punching shear capacity is shown here")
        Me._txtPunchShearCap_4.Visible = False
        '
        '_txtPunchShearCap_5
        '
        Me._txtPunchShearCap_5.BackColor = System.Drawing.Color.White
        Me._txtPunchShearCap_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtPunchShearCap_5.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPunchShearCap_5.Location = New System.Drawing.Point(443, 426)
        Me._txtPunchShearCap_5.Name = "_txtPunchShearCap_5"
        Me._txtPunchShearCap_5.Size = New System.Drawing.Size(54, 16)
        Me._txtPunchShearCap_5.TabIndex = 517
        Me._txtPunchShearCap_5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtPunchShearCap_5, "The punching shear capacity is shown here")
        Me._txtPunchShearCap_5.Visible = False
        '
        '_txtPunchShearCap_6
        '
        Me._txtPunchShearCap_6.BackColor = System.Drawing.Color.White
        Me._txtPunchShearCap_6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtPunchShearCap_6.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPunchShearCap_6.Location = New System.Drawing.Point(497, 426)
        Me._txtPunchShearCap_6.Name = "_txtPunchShearCap_6"
        Me._txtPunchShearCap_6.Size = New System.Drawing.Size(54, 16)
        Me._txtPunchShearCap_6.TabIndex = 518
        Me._txtPunchShearCap_6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtPunchShearCap_6, "The punching shear capacity is shown here")
        Me._txtPunchShearCap_6.Visible = False
        '
        '_txtPunchShearCap_7
        '
        Me._txtPunchShearCap_7.BackColor = System.Drawing.Color.White
        Me._txtPunchShearCap_7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtPunchShearCap_7.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPunchShearCap_7.Location = New System.Drawing.Point(551, 426)
        Me._txtPunchShearCap_7.Name = "_txtPunchShearCap_7"
        Me._txtPunchShearCap_7.Size = New System.Drawing.Size(54, 16)
        Me._txtPunchShearCap_7.TabIndex = 519
        Me._txtPunchShearCap_7.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtPunchShearCap_7, "The punching shear capacity is shown here")
        Me._txtPunchShearCap_7.Visible = False
        '
        '_txtPunchShearCap_8
        '
        Me._txtPunchShearCap_8.BackColor = System.Drawing.Color.White
        Me._txtPunchShearCap_8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtPunchShearCap_8.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPunchShearCap_8.Location = New System.Drawing.Point(605, 426)
        Me._txtPunchShearCap_8.Name = "_txtPunchShearCap_8"
        Me._txtPunchShearCap_8.Size = New System.Drawing.Size(54, 16)
        Me._txtPunchShearCap_8.TabIndex = 520
        Me._txtPunchShearCap_8.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtPunchShearCap_8, "The punching shear capacity is shown here")
        Me._txtPunchShearCap_8.Visible = False
        '
        '_txtPunchShearCap_9
        '
        Me._txtPunchShearCap_9.BackColor = System.Drawing.Color.White
        Me._txtPunchShearCap_9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtPunchShearCap_9.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPunchShearCap_9.Location = New System.Drawing.Point(659, 426)
        Me._txtPunchShearCap_9.Name = "_txtPunchShearCap_9"
        Me._txtPunchShearCap_9.Size = New System.Drawing.Size(54, 16)
        Me._txtPunchShearCap_9.TabIndex = 521
        Me._txtPunchShearCap_9.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtPunchShearCap_9, "The punching shear capacity is shown here")
        Me._txtPunchShearCap_9.Visible = False
        '
        '_txtPunchShearCap_10
        '
        Me._txtPunchShearCap_10.BackColor = System.Drawing.Color.White
        Me._txtPunchShearCap_10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtPunchShearCap_10.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPunchShearCap_10.Location = New System.Drawing.Point(713, 426)
        Me._txtPunchShearCap_10.Name = "_txtPunchShearCap_10"
        Me._txtPunchShearCap_10.Size = New System.Drawing.Size(54, 16)
        Me._txtPunchShearCap_10.TabIndex = 522
        Me._txtPunchShearCap_10.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtPunchShearCap_10, "The punching shear capacity is shown here")
        Me._txtPunchShearCap_10.Visible = False
        '
        '_txtSecReo_1
        '
        Me._txtSecReo_1.BackColor = System.Drawing.Color.White
        Me._txtSecReo_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtSecReo_1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtSecReo_1.Location = New System.Drawing.Point(227, 442)
        Me._txtSecReo_1.Name = "_txtSecReo_1"
        Me._txtSecReo_1.Size = New System.Drawing.Size(54, 16)
        Me._txtSecReo_1.TabIndex = 523
        Me._txtSecReo_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtSecReo_1, "The requirement for transverse reo across the ribs and along the whole effective w" & _
        "idth of the load is given here.")
        Me._txtSecReo_1.Visible = False
        '
        '_txtSecReo_2
        '
        Me._txtSecReo_2.BackColor = System.Drawing.Color.White
        Me._txtSecReo_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtSecReo_2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtSecReo_2.Location = New System.Drawing.Point(281, 442)
        Me._txtSecReo_2.Name = "_txtSecReo_2"
        Me._txtSecReo_2.Size = New System.Drawing.Size(54, 16)
        Me._txtSecReo_2.TabIndex = 524
        Me._txtSecReo_2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtSecReo_2, "The requirement for transverse reo across the ribs and along the whole effective w" & _
        "idth of the load is given here.")
        Me._txtSecReo_2.Visible = False
        '
        '_txtSecReo_3
        '
        Me._txtSecReo_3.BackColor = System.Drawing.Color.White
        Me._txtSecReo_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtSecReo_3.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtSecReo_3.Location = New System.Drawing.Point(335, 442)
        Me._txtSecReo_3.Name = "_txtSecReo_3"
        Me._txtSecReo_3.Size = New System.Drawing.Size(54, 16)
        Me._txtSecReo_3.TabIndex = 525
        Me._txtSecReo_3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtSecReo_3, "The requirement for transverse reo across the ribs and along the whole effective w" & _
        "idth of the load is given here.")
        Me._txtSecReo_3.Visible = False
        '
        '_txtSecReo_4
        '
        Me._txtSecReo_4.BackColor = System.Drawing.Color.White
        Me._txtSecReo_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtSecReo_4.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtSecReo_4.Location = New System.Drawing.Point(389, 442)
        Me._txtSecReo_4.Name = "_txtSecReo_4"
        Me._txtSecReo_4.Size = New System.Drawing.Size(54, 16)
        Me._txtSecReo_4.TabIndex = 526
        Me._txtSecReo_4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtSecReo_4, "The requirement for transverse reo across the ribs and along the whole effective w" & _
        "idth of the load is given here.")
        Me._txtSecReo_4.Visible = False
        '
        '_txtSecReo_5
        '
        Me._txtSecReo_5.BackColor = System.Drawing.Color.White
        Me._txtSecReo_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtSecReo_5.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtSecReo_5.Location = New System.Drawing.Point(443, 442)
        Me._txtSecReo_5.Name = "_txtSecReo_5"
        Me._txtSecReo_5.Size = New System.Drawing.Size(54, 16)
        Me._txtSecReo_5.TabIndex = 527
        Me._txtSecReo_5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtSecReo_5, "The requirement for transverse reo across the ribs and along the whole effective w" & _
        "idth of the load is given here.")
        Me._txtSecReo_5.Visible = False
        '
        '_txtSecReo_6
        '
        Me._txtSecReo_6.BackColor = System.Drawing.Color.White
        Me._txtSecReo_6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtSecReo_6.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtSecReo_6.Location = New System.Drawing.Point(497, 442)
        Me._txtSecReo_6.Name = "_txtSecReo_6"
        Me._txtSecReo_6.Size = New System.Drawing.Size(54, 16)
        Me._txtSecReo_6.TabIndex = 528
        Me._txtSecReo_6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtSecReo_6, "The requirement for transverse reo across the ribs and along the whole effective w" & _
        "idth of the load is given here.")
        Me._txtSecReo_6.Visible = False
        '
        '_txtSecReo_7
        '
        Me._txtSecReo_7.BackColor = System.Drawing.Color.White
        Me._txtSecReo_7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtSecReo_7.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtSecReo_7.Location = New System.Drawing.Point(551, 442)
        Me._txtSecReo_7.Name = "_txtSecReo_7"
        Me._txtSecReo_7.Size = New System.Drawing.Size(54, 16)
        Me._txtSecReo_7.TabIndex = 529
        Me._txtSecReo_7.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtSecReo_7, "The requirement for transverse reo across the ribs and along the whole effective w" & _
        "idth of the load is given here.")
        Me._txtSecReo_7.Visible = False
        '
        '_txtSecReo_8
        '
        Me._txtSecReo_8.BackColor = System.Drawing.Color.White
        Me._txtSecReo_8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtSecReo_8.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtSecReo_8.Location = New System.Drawing.Point(605, 442)
        Me._txtSecReo_8.Name = "_txtSecReo_8"
        Me._txtSecReo_8.Size = New System.Drawing.Size(54, 16)
        Me._txtSecReo_8.TabIndex = 530
        Me._txtSecReo_8.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtSecReo_8, "The requirement for transverse reo across the ribs and along the whole effective w" & _
        "idth of the load is given here.")
        Me._txtSecReo_8.Visible = False
        '
        '_txtSecReo_9
        '
        Me._txtSecReo_9.BackColor = System.Drawing.Color.White
        Me._txtSecReo_9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtSecReo_9.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtSecReo_9.Location = New System.Drawing.Point(659, 442)
        Me._txtSecReo_9.Name = "_txtSecReo_9"
        Me._txtSecReo_9.Size = New System.Drawing.Size(54, 16)
        Me._txtSecReo_9.TabIndex = 531
        Me._txtSecReo_9.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtSecReo_9, "The requirement for transverse reo across the ribs and along the whole effective w" & _
        "idth of the load is given here.")
        Me._txtSecReo_9.Visible = False
        '
        '_txtSecReo_10
        '
        Me._txtSecReo_10.BackColor = System.Drawing.Color.White
        Me._txtSecReo_10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtSecReo_10.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtSecReo_10.Location = New System.Drawing.Point(713, 442)
        Me._txtSecReo_10.Name = "_txtSecReo_10"
        Me._txtSecReo_10.Size = New System.Drawing.Size(54, 16)
        Me._txtSecReo_10.TabIndex = 532
        Me._txtSecReo_10.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtSecReo_10, "The requirement for transverse reo across the ribs and along the whole effective w" & _
        "idth of the load is given here.")
        Me._txtSecReo_10.Visible = False
        '
        '_txtNegMom_1
        '
        Me._txtNegMom_1.BackColor = System.Drawing.Color.White
        Me._txtNegMom_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtNegMom_1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtNegMom_1.Location = New System.Drawing.Point(168, 222)
        Me._txtNegMom_1.Name = "_txtNegMom_1"
        Me._txtNegMom_1.Size = New System.Drawing.Size(59, 16)
        Me._txtNegMom_1.TabIndex = 533
        Me._txtNegMom_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtNegMom_1, "The maximum negative moment due to the limit state loads is given here")
        '
        '_txtNegMom_2
        '
        Me._txtNegMom_2.BackColor = System.Drawing.Color.White
        Me._txtNegMom_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtNegMom_2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtNegMom_2.Location = New System.Drawing.Point(227, 222)
        Me._txtNegMom_2.Name = "_txtNegMom_2"
        Me._txtNegMom_2.Size = New System.Drawing.Size(59, 16)
        Me._txtNegMom_2.TabIndex = 534
        Me._txtNegMom_2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtNegMom_2, "The maximum negative moment due to the limit state loads is given here")
        '
        '_txtNegMom_3
        '
        Me._txtNegMom_3.BackColor = System.Drawing.Color.White
        Me._txtNegMom_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtNegMom_3.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtNegMom_3.Location = New System.Drawing.Point(286, 222)
        Me._txtNegMom_3.Name = "_txtNegMom_3"
        Me._txtNegMom_3.Size = New System.Drawing.Size(59, 16)
        Me._txtNegMom_3.TabIndex = 535
        Me._txtNegMom_3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtNegMom_3, "The maximum negative moment due to the limit state loads is given here")
        Me._txtNegMom_3.Visible = False
        '
        '_txtNegMom_4
        '
        Me._txtNegMom_4.BackColor = System.Drawing.Color.White
        Me._txtNegMom_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtNegMom_4.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtNegMom_4.Location = New System.Drawing.Point(345, 222)
        Me._txtNegMom_4.Name = "_txtNegMom_4"
        Me._txtNegMom_4.Size = New System.Drawing.Size(59, 16)
        Me._txtNegMom_4.TabIndex = 536
        Me._txtNegMom_4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtNegMom_4, "The maximum negative moment due to the limit state loads is given here")
        Me._txtNegMom_4.Visible = False
        '
        '_txtNegMom_5
        '
        Me._txtNegMom_5.BackColor = System.Drawing.Color.White
        Me._txtNegMom_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtNegMom_5.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtNegMom_5.Location = New System.Drawing.Point(404, 222)
        Me._txtNegMom_5.Name = "_txtNegMom_5"
        Me._txtNegMom_5.Size = New System.Drawing.Size(59, 16)
        Me._txtNegMom_5.TabIndex = 537
        Me._txtNegMom_5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtNegMom_5, "The maximum negative moment due to the limit state loads is given here")
        Me._txtNegMom_5.Visible = False
        '
        '_txtNegMom_6
        '
        Me._txtNegMom_6.BackColor = System.Drawing.Color.White
        Me._txtNegMom_6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtNegMom_6.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtNegMom_6.Location = New System.Drawing.Point(463, 222)
        Me._txtNegMom_6.Name = "_txtNegMom_6"
        Me._txtNegMom_6.Size = New System.Drawing.Size(59, 16)
        Me._txtNegMom_6.TabIndex = 538
        Me._txtNegMom_6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtNegMom_6, "The maximum negative moment due to the limit state loads is given here")
        Me._txtNegMom_6.Visible = False
        '
        '_txtNegMom_7
        '
        Me._txtNegMom_7.BackColor = System.Drawing.Color.White
        Me._txtNegMom_7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtNegMom_7.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtNegMom_7.Location = New System.Drawing.Point(522, 222)
        Me._txtNegMom_7.Name = "_txtNegMom_7"
        Me._txtNegMom_7.Size = New System.Drawing.Size(59, 16)
        Me._txtNegMom_7.TabIndex = 539
        Me._txtNegMom_7.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtNegMom_7, "The maximum negative moment due to the limit state loads is given here")
        Me._txtNegMom_7.Visible = False
        '
        '_txtNegMom_8
        '
        Me._txtNegMom_8.BackColor = System.Drawing.Color.White
        Me._txtNegMom_8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtNegMom_8.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtNegMom_8.Location = New System.Drawing.Point(581, 222)
        Me._txtNegMom_8.Name = "_txtNegMom_8"
        Me._txtNegMom_8.Size = New System.Drawing.Size(59, 16)
        Me._txtNegMom_8.TabIndex = 540
        Me._txtNegMom_8.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtNegMom_8, "The maximum negative moment due to the limit state loads is given here")
        Me._txtNegMom_8.Visible = False
        '
        '_txtNegMom_9
        '
        Me._txtNegMom_9.BackColor = System.Drawing.Color.White
        Me._txtNegMom_9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtNegMom_9.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtNegMom_9.Location = New System.Drawing.Point(640, 222)
        Me._txtNegMom_9.Name = "_txtNegMom_9"
        Me._txtNegMom_9.Size = New System.Drawing.Size(59, 16)
        Me._txtNegMom_9.TabIndex = 541
        Me._txtNegMom_9.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtNegMom_9, "The maximum negative moment due to the limit state loads is given here")
        Me._txtNegMom_9.Visible = False
        '
        '_txtNegMom_10
        '
        Me._txtNegMom_10.BackColor = System.Drawing.Color.White
        Me._txtNegMom_10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtNegMom_10.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtNegMom_10.Location = New System.Drawing.Point(699, 222)
        Me._txtNegMom_10.Name = "_txtNegMom_10"
        Me._txtNegMom_10.Size = New System.Drawing.Size(59, 16)
        Me._txtNegMom_10.TabIndex = 542
        Me._txtNegMom_10.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtNegMom_10, "The maximum negative moment due to the limit state loads is given here")
        Me._txtNegMom_10.Visible = False
        '
        '_txtNegMom_11
        '
        Me._txtNegMom_11.BackColor = System.Drawing.Color.White
        Me._txtNegMom_11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtNegMom_11.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtNegMom_11.Location = New System.Drawing.Point(758, 222)
        Me._txtNegMom_11.Name = "_txtNegMom_11"
        Me._txtNegMom_11.Size = New System.Drawing.Size(59, 16)
        Me._txtNegMom_11.TabIndex = 543
        Me._txtNegMom_11.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtNegMom_11, "The maximum negative moment due to the limit state loads is given here")
        Me._txtNegMom_11.Visible = False
        '
        '_txtNegMomCap_1
        '
        Me._txtNegMomCap_1.BackColor = System.Drawing.Color.White
        Me._txtNegMomCap_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtNegMomCap_1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtNegMomCap_1.Location = New System.Drawing.Point(168, 254)
        Me._txtNegMomCap_1.Name = "_txtNegMomCap_1"
        Me._txtNegMomCap_1.Size = New System.Drawing.Size(59, 16)
        Me._txtNegMomCap_1.TabIndex = 555
        Me._txtNegMomCap_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtNegMomCap_1, "The negative moment capacity is given here.  For band beams, values are given in b" & _
        "rackets.")
        '
        '_txtNegMomCap_2
        '
        Me._txtNegMomCap_2.BackColor = System.Drawing.Color.White
        Me._txtNegMomCap_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtNegMomCap_2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtNegMomCap_2.Location = New System.Drawing.Point(227, 254)
        Me._txtNegMomCap_2.Name = "_txtNegMomCap_2"
        Me._txtNegMomCap_2.Size = New System.Drawing.Size(59, 16)
        Me._txtNegMomCap_2.TabIndex = 556
        Me._txtNegMomCap_2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtNegMomCap_2, "The negative moment capacity is given here.  For band beams, values are given in b" & _
        "rackets.")
        '
        '_txtNegMomCap_3
        '
        Me._txtNegMomCap_3.BackColor = System.Drawing.Color.White
        Me._txtNegMomCap_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtNegMomCap_3.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtNegMomCap_3.Location = New System.Drawing.Point(286, 254)
        Me._txtNegMomCap_3.Name = "_txtNegMomCap_3"
        Me._txtNegMomCap_3.Size = New System.Drawing.Size(59, 16)
        Me._txtNegMomCap_3.TabIndex = 557
        Me._txtNegMomCap_3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtNegMomCap_3, "The negative moment capacity is given here.  For band beams, values are given in b" & _
        "rackets.")
        Me._txtNegMomCap_3.Visible = False
        '
        '_txtNegMomCap_4
        '
        Me._txtNegMomCap_4.BackColor = System.Drawing.Color.White
        Me._txtNegMomCap_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtNegMomCap_4.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtNegMomCap_4.Location = New System.Drawing.Point(345, 254)
        Me._txtNegMomCap_4.Name = "_txtNegMomCap_4"
        Me._txtNegMomCap_4.Size = New System.Drawing.Size(59, 16)
        Me._txtNegMomCap_4.TabIndex = 558
        Me._txtNegMomCap_4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._txtNegMomCap_4, "The negative moment capacity is given here.  For band beams, values are given in b" & _
        "rackets.")
        Me._txtNegMomCap_4.Visible = False
        '
        '_txtNegMomCap_5
        '
        Me._txtNegMomCap_5.BackColor = System.Drawing.Color.White
        Me._txtNegMomCap_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._txtNegMomCap_5.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtNegMomCap_5.Location = New System.Drawing.Point(404, 254)
        Me._txtNegMomCap_5.Name = "_txtNegMomCap_5"
        Me._txtNegMomCap_5.Size = New System.Drawing.Size(59, 16)
        Me._txtNegMomCap_5.TabIndex = 559

    End Sub


End Class
