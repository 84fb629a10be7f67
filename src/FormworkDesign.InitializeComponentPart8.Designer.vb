Partial Class FormworkDesign
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart8()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormworkDesign))
        Me.ToolSummary.Name = "ToolSummary"
        Me.ToolSummary.Size = New System.Drawing.Size(165, 22)
        Me.ToolSummary.Text = "Results Summary"
        Me.ToolSummaryInput.Name = "ToolSummaryInput"
        Me.ToolSummaryInput.Size = New System.Drawing.Size(172, 22)
        Me.ToolSummaryInput.Text = "Include Input Data"
        Me.ToolSummaryNoInput.Name = "ToolSummaryNoInput"
        Me.ToolSummaryNoInput.Size = New System.Drawing.Size(172, 22)
        Me.ToolSummaryNoInput.Text = "Exclude Input Data"
        Me.PrintAudit.Name = "PrintAudit"
        Me.PrintAudit.Size = New System.Drawing.Size(165, 22)
        Me.PrintAudit.Text = "Audit Trail"
        Me.Help.Image = My.Resources.Resources.Questionmark
        Me.Help.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Help.Name = "Help"
        Me.Help.Size = New System.Drawing.Size(52, 22)
        Me.Help.Text = "Help"
        Me.lblDesignOK.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblDesignOK.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDesignOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDesignOK.ForeColor = System.Drawing.Color.Black
        Me.lblDesignOK.Location = New System.Drawing.Point(10, 131)
        Me.lblDesignOK.Name = "lblDesignOK"
        Me.lblDesignOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDesignOK.Size = New System.Drawing.Size(220, 17)
        Me.lblDesignOK.TabIndex = 419
        Me.lblDesignOK.Text = "Design OK?"
        Me.lblSpanDesignOk_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblSpanDesignOk_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSpanDesignOk_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSpanDesignOk_1.ForeColor = System.Drawing.Color.Black
        Me.lblSpanDesignOk_1.Location = New System.Drawing.Point(227, 131)
        Me.lblSpanDesignOk_1.Name = "lblSpanDesignOk_1"
        Me.lblSpanDesignOk_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSpanDesignOk_1.Size = New System.Drawing.Size(57, 17)
        Me.lblSpanDesignOk_1.TabIndex = 420
        Me.lblSpanDesignOk_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblSpanDesignOk_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblSpanDesignOk_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSpanDesignOk_2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSpanDesignOk_2.ForeColor = System.Drawing.Color.Black
        Me.lblSpanDesignOk_2.Location = New System.Drawing.Point(283, 131)
        Me.lblSpanDesignOk_2.Name = "lblSpanDesignOk_2"
        Me.lblSpanDesignOk_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSpanDesignOk_2.Size = New System.Drawing.Size(57, 17)
        Me.lblSpanDesignOk_2.TabIndex = 421
        Me.lblSpanDesignOk_2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblSpanDesignOk_2.Visible = False
        Me.lblSpanDesignOk_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblSpanDesignOk_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSpanDesignOk_3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSpanDesignOk_3.ForeColor = System.Drawing.Color.Black
        Me.lblSpanDesignOk_3.Location = New System.Drawing.Point(339, 131)
        Me.lblSpanDesignOk_3.Name = "lblSpanDesignOk_3"
        Me.lblSpanDesignOk_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSpanDesignOk_3.Size = New System.Drawing.Size(57, 17)
        Me.lblSpanDesignOk_3.TabIndex = 422
        Me.lblSpanDesignOk_3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblSpanDesignOk_3.Visible = False
        Me.lblSpanDesignOk_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblSpanDesignOk_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSpanDesignOk_4.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSpanDesignOk_4.ForeColor = System.Drawing.Color.Black
        Me.lblSpanDesignOk_4.Location = New System.Drawing.Point(395, 131)
        Me.lblSpanDesignOk_4.Name = "lblSpanDesignOk_4"
        Me.lblSpanDesignOk_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSpanDesignOk_4.Size = New System.Drawing.Size(57, 17)
        Me.lblSpanDesignOk_4.TabIndex = 423
        Me.lblSpanDesignOk_4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblSpanDesignOk_4.Visible = False
        Me.lblSpanDesignOk_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblSpanDesignOk_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSpanDesignOk_5.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSpanDesignOk_5.ForeColor = System.Drawing.Color.Black
        Me.lblSpanDesignOk_5.Location = New System.Drawing.Point(451, 131)
        Me.lblSpanDesignOk_5.Name = "lblSpanDesignOk_5"
        Me.lblSpanDesignOk_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSpanDesignOk_5.Size = New System.Drawing.Size(57, 17)
        Me.lblSpanDesignOk_5.TabIndex = 424
        Me.lblSpanDesignOk_5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblSpanDesignOk_5.Visible = False
        Me.lblSpanDesignOk_6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblSpanDesignOk_6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSpanDesignOk_6.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSpanDesignOk_6.ForeColor = System.Drawing.Color.Black
        Me.lblSpanDesignOk_6.Location = New System.Drawing.Point(507, 131)
        Me.lblSpanDesignOk_6.Name = "lblSpanDesignOk_6"
        Me.lblSpanDesignOk_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSpanDesignOk_6.Size = New System.Drawing.Size(57, 17)
        Me.lblSpanDesignOk_6.TabIndex = 425
        Me.lblSpanDesignOk_6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblSpanDesignOk_6.Visible = False
        Me.lblSpanDesignOk_7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblSpanDesignOk_7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSpanDesignOk_7.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSpanDesignOk_7.ForeColor = System.Drawing.Color.Black
        Me.lblSpanDesignOk_7.Location = New System.Drawing.Point(563, 131)
        Me.lblSpanDesignOk_7.Name = "lblSpanDesignOk_7"
        Me.lblSpanDesignOk_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSpanDesignOk_7.Size = New System.Drawing.Size(57, 17)
        Me.lblSpanDesignOk_7.TabIndex = 426
        Me.lblSpanDesignOk_7.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblSpanDesignOk_7.Visible = False
        Me.lblSpanDesignOk_8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblSpanDesignOk_8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSpanDesignOk_8.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSpanDesignOk_8.ForeColor = System.Drawing.Color.Black
        Me.lblSpanDesignOk_8.Location = New System.Drawing.Point(619, 131)
        Me.lblSpanDesignOk_8.Name = "lblSpanDesignOk_8"
        Me.lblSpanDesignOk_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSpanDesignOk_8.Size = New System.Drawing.Size(57, 17)
        Me.lblSpanDesignOk_8.TabIndex = 427
        Me.lblSpanDesignOk_8.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblSpanDesignOk_8.Visible = False
        Me.lblSpanDesignOk_9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblSpanDesignOk_9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSpanDesignOk_9.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSpanDesignOk_9.ForeColor = System.Drawing.Color.Black
        Me.lblSpanDesignOk_9.Location = New System.Drawing.Point(675, 131)
        Me.lblSpanDesignOk_9.Name = "lblSpanDesignOk_9"
        Me.lblSpanDesignOk_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSpanDesignOk_9.Size = New System.Drawing.Size(57, 17)
        Me.lblSpanDesignOk_9.TabIndex = 428
        Me.lblSpanDesignOk_9.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblSpanDesignOk_9.Visible = False
        Me.lblSpanDesignOk_10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblSpanDesignOk_10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSpanDesignOk_10.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSpanDesignOk_10.ForeColor = System.Drawing.Color.Black
        Me.lblSpanDesignOk_10.Location = New System.Drawing.Point(731, 131)
        Me.lblSpanDesignOk_10.Name = "lblSpanDesignOk_10"
        Me.lblSpanDesignOk_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSpanDesignOk_10.Size = New System.Drawing.Size(57, 17)
        Me.lblSpanDesignOk_10.TabIndex = 429
        Me.lblSpanDesignOk_10.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblSpanDesignOk_10.Visible = False
        Me.StatusLabelDes1.BackColor = System.Drawing.Color.Transparent
        Me.StatusLabelDes1.Name = "StatusLabelDes1"
        Me.StatusLabelDes1.Size = New System.Drawing.Size(70, 17)
        Me.StatusLabelDes1.Text = "Information"
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusLabelDes1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 740)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(827, 22)
        Me.StatusStrip1.TabIndex = 430
        Me.StatusStrip1.Text = "StatusStrip1"
        Me.lblReport.AutoSize = True
        Me.lblReport.BackColor = System.Drawing.Color.Blue
        Me.lblReport.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReport.ForeColor = System.Drawing.Color.White
        Me.lblReport.Location = New System.Drawing.Point(423, 208)
        Me.lblReport.Name = "lblReport"
        Me.lblReport.Size = New System.Drawing.Size(345, 22)
        Me.lblReport.TabIndex = 436
        Me.lblReport.Text = "Please wait while summary is generated"
        Me.lblReport.Visible = False
        Me.LblDesignResult.AutoSize = True
        Me.LblDesignResult.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LblDesignResult.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblDesignResult.Location = New System.Drawing.Point(339, 28)
        Me.LblDesignResult.Name = "LblDesignResult"
        Me.LblDesignResult.Size = New System.Drawing.Size(60, 16)
        Me.LblDesignResult.TabIndex = 438
        Me.LblDesignResult.Text = "Design OK"
        Me.lblDesOKOther.AutoSize = True
        Me.lblDesOKOther.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblDesOKOther.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDesOKOther.Location = New System.Drawing.Point(427, 28)
        Me.lblDesOKOther.Name = "lblDesOKOther"
        Me.lblDesOKOther.Size = New System.Drawing.Size(60, 16)
        Me.lblDesOKOther.TabIndex = 439
        Me.lblDesOKOther.Text = "Design OK"
        Me.lblDesOKOther.Visible = False
        Me.lblCurrentBlock.AutoSize = True
        Me.lblCurrentBlock.BackColor = System.Drawing.Color.Gainsboro
        Me.lblCurrentBlock.Location = New System.Drawing.Point(12, 47)
        Me.lblCurrentBlock.Name = "lblCurrentBlock"
        Me.lblCurrentBlock.Size = New System.Drawing.Size(75, 14)
        Me.lblCurrentBlock.TabIndex = 440
        Me.lblCurrentBlock.Text = "Current Block:"
        Me.lblDeckEnds.AutoSize = True
        Me.lblDeckEnds.BackColor = System.Drawing.Color.Gainsboro
        Me.lblDeckEnds.Location = New System.Drawing.Point(160, 47)
        Me.lblDeckEnds.Name = "lblDeckEnds"
        Me.lblDeckEnds.Size = New System.Drawing.Size(210, 14)
        Me.lblDeckEnds.TabIndex = 755
        Me.lblDeckEnds.Text = "Deck ends must be propped at band beam"
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(827, 762)
        Me.Controls.Add(Me.lblDeckEnds)
        Me.Controls.Add(Me._txtReactCap2_11)
        Me.Controls.Add(Me._txtReactCap2_10)
        Me.Controls.Add(Me._txtReactCap2_9)
        Me.Controls.Add(Me._txtReactCap2_8)
        Me.Controls.Add(Me._txtReactCap2_7)
        Me.Controls.Add(Me._txtReactCap2_6)
        Me.Controls.Add(Me._txtReactCap2_5)
        Me.Controls.Add(Me._txtReactCap2_4)
        Me.Controls.Add(Me._txtReactCap2_3)
        Me.Controls.Add(Me._txtReactCap2_2)
        Me.Controls.Add(Me._txtReactCap2_1)
        Me.Controls.Add(Me.lblMaxReac2)
        Me.Controls.Add(Me._txtMomReacCap2_11)
        Me.Controls.Add(Me._txtMomReacCap2_10)
        Me.Controls.Add(Me._txtMomReacCap2_9)
        Me.Controls.Add(Me._txtMomReacCap2_8)
        Me.Controls.Add(Me._txtMomReacCap2_7)
        Me.Controls.Add(Me._txtMomReacCap2_6)
        Me.Controls.Add(Me._txtMomReacCap2_5)
        Me.Controls.Add(Me._txtMomReacCap2_4)
        Me.Controls.Add(Me._txtMomReacCap2_3)
        Me.Controls.Add(Me._txtMomReacCap2_2)
        Me.Controls.Add(Me._txtMomReacCap2_1)
        Me.Controls.Add(Me.lblMaxMomReac2)
        Me.Controls.Add(Me.NextBlock)
        Me.Controls.Add(Me.PrevBlock)
        Me.Controls.Add(Me.BackToAnalysis)
        Me.Controls.Add(Me.BacktoFmwkInput)
        Me.Controls.Add(Me._txtMomShearCap1_11)
        Me.Controls.Add(Me._txtMomShearCap1_10)
        Me.Controls.Add(Me._txtMomShearCap1_9)
        Me.Controls.Add(Me._txtMomShearCap1_8)
        Me.Controls.Add(Me._txtMomShearCap1_7)
        Me.Controls.Add(Me._txtMomShearCap1_6)
        Me.Controls.Add(Me._txtMomShearCap1_5)
        Me.Controls.Add(Me._txtMomShearCap1_4)
        Me.Controls.Add(Me._txtMomShearCap1_3)
        Me.Controls.Add(Me._txtMomShearCap1_2)
        Me.Controls.Add(Me._txtMomShearCap1_1)
        Me.Controls.Add(Me.lblMaxMomShear)
        Me.Controls.Add(Me._txtMomShear2b_11)
        Me.Controls.Add(Me._txtMomShear2b_10)
        Me.Controls.Add(Me._txtMomShear2b_9)
        Me.Controls.Add(Me._txtMomShear2b_8)
        Me.Controls.Add(Me._txtMomShear2b_7)
        Me.Controls.Add(Me._txtMomShear2b_6)
        Me.Controls.Add(Me._txtMomShear2b_5)
        Me.Controls.Add(Me._txtMomShear2b_4)
        Me.Controls.Add(Me._txtMomShear2b_3)
        Me.Controls.Add(Me._txtMomShear2b_2)
        Me.Controls.Add(Me._txtMomShear2b_1)
        Me.Controls.Add(Me.lblMomShear2b)
        Me.Controls.Add(Me._txtMomShear2a_11)
        Me.Controls.Add(Me._txtMomShear2a_10)
        Me.Controls.Add(Me._txtMomShear2a_9)
        Me.Controls.Add(Me._txtMomShear2a_8)
        Me.Controls.Add(Me._txtMomShear2a_7)
        Me.Controls.Add(Me._txtMomShear2a_6)
        Me.Controls.Add(Me._txtMomShear2a_5)
        Me.Controls.Add(Me._txtMomShear2a_4)
        Me.Controls.Add(Me._txtMomShear2a_3)
        Me.Controls.Add(Me._txtMomShear2a_2)
        Me.Controls.Add(Me._txtMomShear2a_1)
        Me.Controls.Add(Me.lblMomShear2a)
        Me.Controls.Add(Me._txtMomShear1_11)
        Me.Controls.Add(Me._txtMomShear1_10)
        Me.Controls.Add(Me._txtMomShear1_9)
        Me.Controls.Add(Me._txtMomShear1_8)
        Me.Controls.Add(Me._txtMomShear1_7)
        Me.Controls.Add(Me._txtMomShear1_6)
        Me.Controls.Add(Me._txtMomShear1_5)
        Me.Controls.Add(Me._txtMomShear1_4)
        Me.Controls.Add(Me._txtMomShear1_3)
        Me.Controls.Add(Me._txtMomShear1_2)
        Me.Controls.Add(Me._txtMomShear1_1)
        Me.Controls.Add(Me.lblMomShear)
        Me.Controls.Add(Me._txtMomReacCap1_11)
        Me.Controls.Add(Me._txtMomReacCap1_10)
        Me.Controls.Add(Me._txtMomReacCap1_9)
        Me.Controls.Add(Me._txtMomReacCap1_8)
        Me.Controls.Add(Me._txtMomReacCap1_7)
        Me.Controls.Add(Me._txtMomReacCap1_6)
        Me.Controls.Add(Me._txtMomReacCap1_5)
        Me.Controls.Add(Me._txtMomReacCap1_4)
        Me.Controls.Add(Me._txtMomReacCap1_3)
        Me.Controls.Add(Me._txtMomReacCap1_2)
        Me.Controls.Add(Me._txtMomReacCap1_1)
        Me.Controls.Add(Me.lblMaxMomReac)
        Me.Controls.Add(Me._txtMomReac2b_11)
        Me.Controls.Add(Me._txtMomReac2b_10)
        Me.Controls.Add(Me._txtMomReac2b_9)
        Me.Controls.Add(Me._txtMomReac2b_8)
        Me.Controls.Add(Me._txtMomReac2b_7)
        Me.Controls.Add(Me._txtMomReac2b_6)
        Me.Controls.Add(Me._txtMomReac2b_5)
        Me.Controls.Add(Me._txtMomReac2b_4)
        Me.Controls.Add(Me._txtMomReac2b_3)
        Me.Controls.Add(Me._txtMomReac2b_2)
        Me.Controls.Add(Me._txtMomReac2b_1)
        Me.Controls.Add(Me.lblMomReac2b)
        Me.Controls.Add(Me._txtMomReac2a_11)
        Me.Controls.Add(Me._txtMomReac2a_10)
        Me.Controls.Add(Me._txtMomReac2a_9)
        Me.Controls.Add(Me._txtMomReac2a_8)
        Me.Controls.Add(Me._txtMomReac2a_7)
        Me.Controls.Add(Me._txtMomReac2a_6)
        Me.Controls.Add(Me._txtMomReac2a_5)
        Me.Controls.Add(Me._txtMomReac2a_4)
        Me.Controls.Add(Me._txtMomReac2a_3)
        Me.Controls.Add(Me._txtMomReac2a_2)
        Me.Controls.Add(Me._txtMomReac2a_1)
        Me.Controls.Add(Me.lblMomReac2a)
        Me.Controls.Add(Me._txtMomReac1_11)
        Me.Controls.Add(Me._txtMomReac1_10)
        Me.Controls.Add(Me._txtMomReac1_9)
        Me.Controls.Add(Me._txtMomReac1_8)
        Me.Controls.Add(Me._txtMomReac1_7)
        Me.Controls.Add(Me._txtMomReac1_6)
        Me.Controls.Add(Me._txtMomReac1_5)
        Me.Controls.Add(Me._txtMomReac1_4)
        Me.Controls.Add(Me._txtMomReac1_3)
        Me.Controls.Add(Me._txtMomReac1_2)
        Me.Controls.Add(Me._txtMomReac1_1)
        Me.Controls.Add(Me.lblMomReac1)
        Me.Controls.Add(Me._txtNegMomCap2_11)
        Me.Controls.Add(Me._txtNegMomCap2_10)
        Me.Controls.Add(Me._txtNegMomCap2_9)
        Me.Controls.Add(Me._txtNegMomCap2_8)
        Me.Controls.Add(Me._txtNegMomCap2_7)
        Me.Controls.Add(Me._txtNegMomCap2_6)
        Me.Controls.Add(Me._txtNegMomCap2_5)
        Me.Controls.Add(Me._txtNegMomCap2_4)
        Me.Controls.Add(Me._txtNegMomCap2_3)
        Me.Controls.Add(Me._txtNegMomCap2_2)
        Me.Controls.Add(Me._txtNegMomCap2_1)
        Me.Controls.Add(Me.lblNegMomCap2)
        Me.Controls.Add(Me._txtNegMomCap1_11)
        Me.Controls.Add(Me._txtNegMomCap1_10)
        Me.Controls.Add(Me._txtNegMomCap1_9)
        Me.Controls.Add(Me._txtNegMomCap1_8)
        Me.Controls.Add(Me._txtNegMomCap1_7)
        Me.Controls.Add(Me._txtNegMomCap1_6)
        Me.Controls.Add(Me._txtNegMomCap1_5)
        Me.Controls.Add(Me._txtNegMomCap1_4)
        Me.Controls.Add(Me._txtNegMomCap1_3)
        Me.Controls.Add(Me._txtNegMomCap1_2)
        Me.Controls.Add(Me._txtNegMomCap1_1)
        Me.Controls.Add(Me.lblNegMomCap1)
        Me.Controls.Add(Me._txtNegMom2b_11)
        Me.Controls.Add(Me._txtNegMom2b_10)
        Me.Controls.Add(Me._txtNegMom2b_9)
        Me.Controls.Add(Me._txtNegMom2b_8)
        Me.Controls.Add(Me._txtNegMom2b_7)
        Me.Controls.Add(Me._txtNegMom2b_6)
        Me.Controls.Add(Me._txtNegMom2b_5)
        Me.Controls.Add(Me._txtNegMom2b_4)
        Me.Controls.Add(Me._txtNegMom2b_3)
        Me.Controls.Add(Me._txtNegMom2b_2)
        Me.Controls.Add(Me._txtNegMom2b_1)
        Me.Controls.Add(Me.lblNegMom2b)
        Me.Controls.Add(Me.lblPosMomCap2)
        Me.Controls.Add(Me._txtPosMomCap2_10)
        Me.Controls.Add(Me._txtPosMomCap2_9)
        Me.Controls.Add(Me._txtPosMomCap2_8)
        Me.Controls.Add(Me._txtPosMomCap2_7)
        Me.Controls.Add(Me._txtPosMomCap2_6)
        Me.Controls.Add(Me._txtPosMomCap2_5)
        Me.Controls.Add(Me._txtPosMomCap2_4)
        Me.Controls.Add(Me._txtPosMomCap2_3)
        Me.Controls.Add(Me._txtPosMomCap2_2)
        Me.Controls.Add(Me._txtPosMomCap2_1)
        Me.Controls.Add(Me._txtPosMomCap1_10)
        Me.Controls.Add(Me._txtPosMomCap1_9)
        Me.Controls.Add(Me._txtPosMomCap1_8)
        Me.Controls.Add(Me._txtPosMomCap1_7)
        Me.Controls.Add(Me._txtPosMomCap1_6)
        Me.Controls.Add(Me._txtPosMomCap1_5)
        Me.Controls.Add(Me._txtPosMomCap1_4)
        Me.Controls.Add(Me._txtPosMomCap1_3)
        Me.Controls.Add(Me._txtPosMomCap1_2)
        Me.Controls.Add(Me._txtPosMomCap1_1)
        Me.Controls.Add(Me.lblPosMomCap1)
        Me.Controls.Add(Me._txtPosMom2b_10)
        Me.Controls.Add(Me._txtPosMom2b_9)
        Me.Controls.Add(Me._txtPosMom2b_8)
        Me.Controls.Add(Me._txtPosMom2b_7)
        Me.Controls.Add(Me._txtPosMom2b_6)
        Me.Controls.Add(Me._txtPosMom2b_5)
        Me.Controls.Add(Me._txtPosMom2b_4)
        Me.Controls.Add(Me._txtPosMom2b_3)
        Me.Controls.Add(Me._txtPosMom2b_2)
        Me.Controls.Add(Me._txtPosMom2b_1)
        Me.Controls.Add(Me.lblPosMom2b)
        Me.Controls.Add(Me.lblCurrentBlock)
        Me.Controls.Add(Me.lblDesOKOther)
        Me.Controls.Add(Me.LblDesignResult)
        Me.Controls.Add(Me.lblReport)
        Me.Controls.Add(Me.panelCover)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.lblSpanDesignOk_10)
        Me.Controls.Add(Me.lblSpanDesignOk_9)
        Me.Controls.Add(Me.lblSpanDesignOk_8)
        Me.Controls.Add(Me.lblSpanDesignOk_7)
        Me.Controls.Add(Me.lblSpanDesignOk_6)
        Me.Controls.Add(Me.lblSpanDesignOk_5)
        Me.Controls.Add(Me.lblSpanDesignOk_4)
        Me.Controls.Add(Me.lblSpanDesignOk_3)
        Me.Controls.Add(Me.lblSpanDesignOk_2)
        Me.Controls.Add(Me.lblSpanDesignOk_1)
        Me.Controls.Add(Me.lblDesignOK)
        Me.Controls.Add(Me._lblBlockSlabDepth_10)
        Me.Controls.Add(Me._lblBlockSlabDepth_9)
        Me.Controls.Add(Me._lblBlockSlabDepth_8)
        Me.Controls.Add(Me._lblBlockSlabDepth_7)
        Me.Controls.Add(Me._lblBlockSlabDepth_6)
        Me.Controls.Add(Me._lblBlockSlabDepth_5)
        Me.Controls.Add(Me._lblBlockSlabDepth_4)
        Me.Controls.Add(Me._lblBlockSlabDepth_3)
        Me.Controls.Add(Me._lblBlockSlabDepth_2)
        Me.Controls.Add(Me._lblBlockSlabDepth_1)
        Me.Controls.Add(Me._lblBlockSpan_10)
        Me.Controls.Add(Me._lblBlockSpan_9)
        Me.Controls.Add(Me._lblBlockSpan_8)
        Me.Controls.Add(Me._lblBlockSpan_7)
        Me.Controls.Add(Me._lblBlockSpan_6)
        Me.Controls.Add(Me._lblBlockSpan_5)
        Me.Controls.Add(Me._lblBlockSpan_4)
        Me.Controls.Add(Me._lblBlockSpan_3)
        Me.Controls.Add(Me._lblBlockSpan_2)
        Me.Controls.Add(Me._lblBlockSpan_1)
        Me.Controls.Add(Me._lblBlockSpanNo_10)
        Me.Controls.Add(Me._lblBlockSpanNo_9)
        Me.Controls.Add(Me._lblBlockSpanNo_8)
        Me.Controls.Add(Me._lblBlockSpanNo_7)
        Me.Controls.Add(Me._lblBlockSpanNo_6)
        Me.Controls.Add(Me._lblBlockSpanNo_5)
        Me.Controls.Add(Me._lblBlockSpanNo_4)
        Me.Controls.Add(Me._lblBlockSpanNo_3)
        Me.Controls.Add(Me._lblBlockSpanNo_2)
        Me.Controls.Add(Me._lblBlockSpanNo_1)
        Me.Controls.Add(Me._lblSpanNo_10)
        Me.Controls.Add(Me._lblSpanNo_9)
        Me.Controls.Add(Me._lblSpanNo_8)
        Me.Controls.Add(Me._lblSpanNo_7)
        Me.Controls.Add(Me._lblSpanNo_6)
        Me.Controls.Add(Me._lblSpanNo_5)
        Me.Controls.Add(Me._lblSpanNo_4)
        Me.Controls.Add(Me._lblSpanNo_3)
        Me.Controls.Add(Me._lblSpanNo_2)
        Me.Controls.Add(Me._lblSpanNo_1)
        Me.Controls.Add(Me._txtShear2b_11)
        Me.Controls.Add(Me._txtShear2b_10)
        Me.Controls.Add(Me._txtShear2b_9)
        Me.Controls.Add(Me._txtShear2b_8)
        Me.Controls.Add(Me._txtShear2b_7)
        Me.Controls.Add(Me._txtShear2b_6)
        Me.Controls.Add(Me._txtShear2b_5)
        Me.Controls.Add(Me._txtShear2b_4)
        Me.Controls.Add(Me._txtShear2b_3)
        Me.Controls.Add(Me._txtShear2b_2)
        Me.Controls.Add(Me._txtShear2b_1)
        Me.Controls.Add(Me.lblShear2b)
        Me.Controls.Add(Me._txtShear2a_11)
        Me.Controls.Add(Me._txtShear2a_10)
        Me.Controls.Add(Me._txtShear2a_9)
        Me.Controls.Add(Me._txtShear2a_8)
        Me.Controls.Add(Me._txtShear2a_7)
        Me.Controls.Add(Me._txtShear2a_6)
        Me.Controls.Add(Me._txtShear2a_5)
        Me.Controls.Add(Me._txtShear2a_4)
        Me.Controls.Add(Me._txtShear2a_3)
        Me.Controls.Add(Me._txtShear2a_2)
        Me.Controls.Add(Me._txtShear2a_1)
        Me.Controls.Add(Me.lblShear2a)
        Me.Controls.Add(Me._txtShear1_11)
        Me.Controls.Add(Me._txtShear1_10)
        Me.Controls.Add(Me._txtShear1_9)
        Me.Controls.Add(Me._txtShear1_8)
        Me.Controls.Add(Me._txtShear1_7)
        Me.Controls.Add(Me._txtShear1_6)
        Me.Controls.Add(Me._txtShear1_5)
        Me.Controls.Add(Me._txtShear1_4)
        Me.Controls.Add(Me._txtShear1_3)
        Me.Controls.Add(Me._txtShear1_2)
        Me.Controls.Add(Me._txtShear1_1)
        Me.Controls.Add(Me.lblShear)
        Me.Controls.Add(Me._txtReactCap1_11)
        Me.Controls.Add(Me._txtReactCap1_10)
        Me.Controls.Add(Me._txtReactCap1_9)
        Me.Controls.Add(Me._txtReactCap1_8)
        Me.Controls.Add(Me._txtReactCap1_7)
        Me.Controls.Add(Me._txtReactCap1_6)
        Me.Controls.Add(Me._txtReactCap1_5)
        Me.Controls.Add(Me._txtReactCap1_4)
        Me.Controls.Add(Me._txtReactCap1_3)
        Me.Controls.Add(Me._txtReactCap1_2)
        Me.Controls.Add(Me._txtReactCap1_1)
        Me.Controls.Add(Me.lblMaxReac)
        Me.Controls.Add(Me._txtReact2b_11)
        Me.Controls.Add(Me._txtReact2b_10)
        Me.Controls.Add(Me._txtReact2b_9)
        Me.Controls.Add(Me._txtReact2b_8)
        Me.Controls.Add(Me._txtReact2b_7)
        Me.Controls.Add(Me._txtReact2b_6)
        Me.Controls.Add(Me._txtReact2b_5)
        Me.Controls.Add(Me._txtReact2b_4)
        Me.Controls.Add(Me._txtReact2b_3)
        Me.Controls.Add(Me._txtReact2b_2)
        Me.Controls.Add(Me._txtReact2b_1)
        Me.Controls.Add(Me.lblReac2b)
        Me.Controls.Add(Me._txtReact2a_11)
        Me.Controls.Add(Me._txtReact2a_10)
        Me.Controls.Add(Me._txtReact2a_9)
        Me.Controls.Add(Me._txtReact2a_8)
        Me.Controls.Add(Me._txtReact2a_7)
        Me.Controls.Add(Me._txtReact2a_6)
        Me.Controls.Add(Me._txtReact2a_5)
        Me.Controls.Add(Me._txtReact2a_4)
        Me.Controls.Add(Me._txtReact2a_3)
        Me.Controls.Add(Me._txtReact2a_2)
        Me.Controls.Add(Me._txtReact2a_1)
        Me.Controls.Add(Me.lblReac2a)
        Me.Controls.Add(Me._txtReact1_11)
        Me.Controls.Add(Me._txtReact1_10)
        Me.Controls.Add(Me._txtReact1_9)
        Me.Controls.Add(Me._txtReact1_8)
        Me.Controls.Add(Me._txtReact1_7)
        Me.Controls.Add(Me._txtReact1_6)
        Me.Controls.Add(Me._txtReact1_5)
        Me.Controls.Add(Me._txtReact1_4)
        Me.Controls.Add(Me._txtReact1_3)
        Me.Controls.Add(Me._txtReact1_2)
        Me.Controls.Add(Me._txtReact1_1)
        Me.Controls.Add(Me.lblReac)
        Me.Controls.Add(Me._txtNegMom2a_11)
        Me.Controls.Add(Me._txtNegMom2a_10)
        Me.Controls.Add(Me._txtNegMom2a_9)
        Me.Controls.Add(Me._txtNegMom2a_8)
        Me.Controls.Add(Me._txtNegMom2a_7)
        Me.Controls.Add(Me._txtNegMom2a_6)
        Me.Controls.Add(Me._txtNegMom2a_5)
        Me.Controls.Add(Me._txtNegMom2a_4)
        Me.Controls.Add(Me._txtNegMom2a_3)
        Me.Controls.Add(Me._txtNegMom2a_2)
        Me.Controls.Add(Me._txtNegMom2a_1)
        Me.Controls.Add(Me.lblNegMom2a)
        Me.Controls.Add(Me._txtNegMom1_11)
        Me.Controls.Add(Me._txtNegMom1_10)
        Me.Controls.Add(Me._txtNegMom1_9)
        Me.Controls.Add(Me._txtNegMom1_8)
        Me.Controls.Add(Me._txtNegMom1_7)
        Me.Controls.Add(Me._txtNegMom1_6)
        Me.Controls.Add(Me._txtNegMom1_5)
        Me.Controls.Add(Me._txtNegMom1_4)
        Me.Controls.Add(Me._txtNegMom1_3)
        Me.Controls.Add(Me._txtNegMom1_2)
        Me.Controls.Add(Me._txtNegMom1_1)
        Me.Controls.Add(Me.lblNegMom)
        Me.Controls.Add(Me._lblBlockSupportNo_11)
        Me.Controls.Add(Me._lblBlockSupportNo_10)
        Me.Controls.Add(Me._lblBlockSupportNo_9)
        Me.Controls.Add(Me._lblBlockSupportNo_8)
        Me.Controls.Add(Me._lblBlockSupportNo_7)
        Me.Controls.Add(Me._lblBlockSupportNo_6)
        Me.Controls.Add(Me._lblBlockSupportNo_5)
        Me.Controls.Add(Me._lblBlockSupportNo_4)
        Me.Controls.Add(Me._lblBlockSupportNo_3)
        Me.Controls.Add(Me._lblBlockSupportNo_2)
        Me.Controls.Add(Me._lblBlockSupportNo_1)
        Me.Controls.Add(Me.lblSupportNo)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.cmdCapture)
        Me.Controls.Add(Me.cmdPrintForm)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me._txtPosMom2a_10)
        Me.Controls.Add(Me._txtPosMom2a_9)
        Me.Controls.Add(Me._txtPosMom2a_8)
        Me.Controls.Add(Me._txtPosMom2a_7)
        Me.Controls.Add(Me._txtPosMom2a_6)
        Me.Controls.Add(Me._txtPosMom2a_5)
        Me.Controls.Add(Me._txtPosMom2a_4)
        Me.Controls.Add(Me._txtPosMom2a_3)
        Me.Controls.Add(Me._txtPosMom2a_2)
        Me.Controls.Add(Me._txtPosMom2a_1)
        Me.Controls.Add(Me._txtPosMom1_10)
        Me.Controls.Add(Me._txtPosMom1_9)
        Me.Controls.Add(Me._txtPosMom1_8)
        Me.Controls.Add(Me._txtPosMom1_7)
        Me.Controls.Add(Me._txtPosMom1_6)
        Me.Controls.Add(Me._txtPosMom1_5)
        Me.Controls.Add(Me._txtPosMom1_4)
        Me.Controls.Add(Me._txtPosMom1_3)
        Me.Controls.Add(Me._txtPosMom1_2)
        Me.Controls.Add(Me._txtPosMom1_1)
        Me.Controls.Add(Me._txtAllowDef_10)
        Me.Controls.Add(Me._txtAllowDef_9)
        Me.Controls.Add(Me._txtAllowDef_8)
        Me.Controls.Add(Me._txtAllowDef_7)
        Me.Controls.Add(Me._txtAllowDef_6)
        Me.Controls.Add(Me._txtAllowDef_5)
        Me.Controls.Add(Me._txtAllowDef_4)
        Me.Controls.Add(Me._txtAllowDef_3)
        Me.Controls.Add(Me._txtAllowDef_2)
        Me.Controls.Add(Me._txtAllowDef_1)
        Me.Controls.Add(Me._txtDef_10)
        Me.Controls.Add(Me._txtDef_9)
        Me.Controls.Add(Me._txtDef_8)
        Me.Controls.Add(Me._txtDef_7)
        Me.Controls.Add(Me._txtDef_6)
        Me.Controls.Add(Me._txtDef_5)
        Me.Controls.Add(Me._txtDef_4)
        Me.Controls.Add(Me._txtDef_3)
        Me.Controls.Add(Me._txtDef_2)
        Me.Controls.Add(Me._txtDef_1)
        Me.Controls.Add(Me.PictLogo)
        Me.Controls.Add(Me.lblSlabDepth)
        Me.Controls.Add(Me.lblPosMom2a)
        Me.Controls.Add(Me.lblPosMom1)
        Me.Controls.Add(Me.lblStageI)
        Me.Controls.Add(Me.lblAllowDef)
        Me.Controls.Add(Me.lblDef)
        Me.Controls.Add(Me.lblDeflectionDesign)
        Me.Controls.Add(Me.lblSpanLength)
        Me.Controls.Add(Me.lblBlockSpanNumber)
        Me.Controls.Add(Me.lblOriginalSpan)
        Me.Controls.Add(Me.lblProject)
        Me.Controls.Add(Me.lblProjectName)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(4, 23)
        Me.Name = "FormworkDesign"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = "Formwork Design Results"
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
