Partial Class CompDesign
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart6()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CompDesign))
        '
        '_lblSpanNo_9
        '
        Me._lblSpanNo_9.Name = "_lblSpanNo_9"
        Me._lblSpanNo_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSpanNo_9.Size = New System.Drawing.Size(59, 17)
        Me._lblSpanNo_9.TabIndex = 28
        Me._lblSpanNo_9.Text = "9"
        Me._lblSpanNo_9.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._lblSpanNo_9.Visible = False
        '
        '_lblSpanNo_8
        '
        Me._lblSpanNo_8.BackColor = System.Drawing.Color.Gainsboro
        Me._lblSpanNo_8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblSpanNo_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblSpanNo_8.Font = New System.Drawing.Font("Arial", 8.25!)
        Me._lblSpanNo_8.ForeColor = System.Drawing.Color.Black
        Me._lblSpanNo_8.Location = New System.Drawing.Point(614, 53)
        Me._lblSpanNo_8.Name = "_lblSpanNo_8"
        Me._lblSpanNo_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSpanNo_8.Size = New System.Drawing.Size(59, 17)
        Me._lblSpanNo_8.TabIndex = 27
        Me._lblSpanNo_8.Text = "8"
        Me._lblSpanNo_8.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._lblSpanNo_8.Visible = False
        '
        '_lblSpanNo_7
        '
        Me._lblSpanNo_7.BackColor = System.Drawing.Color.Gainsboro
        Me._lblSpanNo_7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblSpanNo_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblSpanNo_7.Font = New System.Drawing.Font("Arial", 8.25!)
        Me._lblSpanNo_7.ForeColor = System.Drawing.Color.Black
        Me._lblSpanNo_7.Location = New System.Drawing.Point(555, 53)
        Me._lblSpanNo_7.Name = "_lblSpanNo_7"
        Me._lblSpanNo_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSpanNo_7.Size = New System.Drawing.Size(59, 17)
        Me._lblSpanNo_7.TabIndex = 26
        Me._lblSpanNo_7.Text = "7"
        Me._lblSpanNo_7.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._lblSpanNo_7.Visible = False
        '
        '_lblSpanNo_6
        '
        Me._lblSpanNo_6.BackColor = System.Drawing.Color.Gainsboro
        Me._lblSpanNo_6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblSpanNo_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblSpanNo_6.Font = New System.Drawing.Font("Arial", 8.25!)
        Me._lblSpanNo_6.ForeColor = System.Drawing.Color.Black
        Me._lblSpanNo_6.Location = New System.Drawing.Point(496, 53)
        Me._lblSpanNo_6.Name = "_lblSpanNo_6"
        Me._lblSpanNo_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSpanNo_6.Size = New System.Drawing.Size(59, 17)
        Me._lblSpanNo_6.TabIndex = 25
        Me._lblSpanNo_6.Text = "6"
        Me._lblSpanNo_6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._lblSpanNo_6.Visible = False
        '
        '_lblSpanNo_5
        '
        Me._lblSpanNo_5.BackColor = System.Drawing.Color.Gainsboro
        Me._lblSpanNo_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblSpanNo_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblSpanNo_5.Font = New System.Drawing.Font("Arial", 8.25!)
        Me._lblSpanNo_5.ForeColor = System.Drawing.Color.Black
        Me._lblSpanNo_5.Location = New System.Drawing.Point(437, 53)
        Me._lblSpanNo_5.Name = "_lblSpanNo_5"
        Me._lblSpanNo_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSpanNo_5.Size = New System.Drawing.Size(59, 17)
        Me._lblSpanNo_5.TabIndex = 24
        Me._lblSpanNo_5.Text = "5"
        Me._lblSpanNo_5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._lblSpanNo_5.Visible = False
        '
        '_lblSpanNo_4
        '
        Me._lblSpanNo_4.BackColor = System.Drawing.Color.Gainsboro
        Me._lblSpanNo_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblSpanNo_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblSpanNo_4.Font = New System.Drawing.Font("Arial", 8.25!)
        Me._lblSpanNo_4.ForeColor = System.Drawing.Color.Black
        Me._lblSpanNo_4.Location = New System.Drawing.Point(378, 53)
        Me._lblSpanNo_4.Name = "_lblSpanNo_4"
        Me._lblSpanNo_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSpanNo_4.Size = New System.Drawing.Size(59, 17)
        Me._lblSpanNo_4.TabIndex = 23
        Me._lblSpanNo_4.Text = "4"
        Me._lblSpanNo_4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._lblSpanNo_4.Visible = False
        '
        '_lblSpanNo_3
        '
        Me._lblSpanNo_3.BackColor = System.Drawing.Color.Gainsboro
        Me._lblSpanNo_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblSpanNo_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblSpanNo_3.Font = New System.Drawing.Font("Arial", 8.25!)
        Me._lblSpanNo_3.ForeColor = System.Drawing.Color.Black
        Me._lblSpanNo_3.Location = New System.Drawing.Point(319, 53)
        Me._lblSpanNo_3.Name = "_lblSpanNo_3"
        Me._lblSpanNo_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSpanNo_3.Size = New System.Drawing.Size(59, 17)
        Me._lblSpanNo_3.TabIndex = 22
        Me._lblSpanNo_3.Text = "3"
        Me._lblSpanNo_3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._lblSpanNo_3.Visible = False
        '
        '_lblSpanNo_2
        '
        Me._lblSpanNo_2.BackColor = System.Drawing.Color.Gainsboro
        Me._lblSpanNo_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblSpanNo_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblSpanNo_2.Font = New System.Drawing.Font("Arial", 8.25!)
        Me._lblSpanNo_2.ForeColor = System.Drawing.Color.Black
        Me._lblSpanNo_2.Location = New System.Drawing.Point(260, 53)
        Me._lblSpanNo_2.Name = "_lblSpanNo_2"
        Me._lblSpanNo_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSpanNo_2.Size = New System.Drawing.Size(59, 17)
        Me._lblSpanNo_2.TabIndex = 21
        Me._lblSpanNo_2.Text = "2"
        Me._lblSpanNo_2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._lblSpanNo_2.Visible = False
        '
        '_lblSpanNo_1
        '
        Me._lblSpanNo_1.BackColor = System.Drawing.Color.Gainsboro
        Me._lblSpanNo_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblSpanNo_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblSpanNo_1.Font = New System.Drawing.Font("Arial", 8.25!)
        Me._lblSpanNo_1.ForeColor = System.Drawing.Color.Black
        Me._lblSpanNo_1.Location = New System.Drawing.Point(201, 53)
        Me._lblSpanNo_1.Name = "_lblSpanNo_1"
        Me._lblSpanNo_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSpanNo_1.Size = New System.Drawing.Size(59, 17)
        Me._lblSpanNo_1.TabIndex = 20
        Me._lblSpanNo_1.Text = "1"
        Me._lblSpanNo_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblSpanNumber
        '
        Me.lblSpanNumber.BackColor = System.Drawing.Color.Gainsboro
        Me.lblSpanNumber.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSpanNumber.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSpanNumber.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.lblSpanNumber.ForeColor = System.Drawing.Color.Black
        Me.lblSpanNumber.Location = New System.Drawing.Point(8, 53)
        Me.lblSpanNumber.Name = "lblSpanNumber"
        Me.lblSpanNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSpanNumber.Size = New System.Drawing.Size(193, 17)
        Me.lblSpanNumber.TabIndex = 19
        Me.lblSpanNumber.Text = "Span Number"
        '
        'lblProjectName
        '
        Me.lblProjectName.BackColor = System.Drawing.Color.Gainsboro
        Me.lblProjectName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblProjectName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblProjectName.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.lblProjectName.ForeColor = System.Drawing.Color.Black
        Me.lblProjectName.Location = New System.Drawing.Point(103, 27)
        Me.lblProjectName.Name = "lblProjectName"
        Me.lblProjectName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblProjectName.Size = New System.Drawing.Size(225, 17)
        Me.lblProjectName.TabIndex = 7
        Me.lblProjectName.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblProject
        '
        Me.lblProject.BackColor = System.Drawing.Color.Gainsboro
        Me.lblProject.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblProject.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblProject.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.lblProject.ForeColor = System.Drawing.Color.Black
        Me.lblProject.Location = New System.Drawing.Point(8, 27)
        Me.lblProject.Name = "lblProject"
        Me.lblProject.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblProject.Size = New System.Drawing.Size(89, 17)
        Me.lblProject.TabIndex = 6
        Me.lblProject.Text = "Project Name"
        Me.lblProject.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'panelCover
        '
        Me.panelCover.BackColor = System.Drawing.Color.Silver
        Me.panelCover.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.panelCover.Enabled = False
        Me.panelCover.Location = New System.Drawing.Point(-4, 26)
        Me.panelCover.Multiline = True
        Me.panelCover.Name = "panelCover"
        Me.panelCover.Size = New System.Drawing.Size(100, 3)
        Me.panelCover.TabIndex = 416
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PrintMenuItem, Me.Help})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(828, 25)
        Me.ToolStrip1.TabIndex = 417
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'PrintMenuItem
        '
        Me.PrintMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FormPrint, Me.ToolSummary, Me.ToolAudit})
        Me.PrintMenuItem.Image = My.Resources.Resources.print
        Me.PrintMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PrintMenuItem.Name = "PrintMenuItem"
        Me.PrintMenuItem.Size = New System.Drawing.Size(61, 22)
        Me.PrintMenuItem.Text = "Print"
        '
        'FormPrint
        '
        Me.FormPrint.Name = "FormPrint"
        Me.FormPrint.Size = New System.Drawing.Size(165, 22)
        Me.FormPrint.Text = "Current Form"
        '
        'ToolSummary
        '
        Me.ToolSummary.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolSummaryInput, Me.ToolSummaryNoInput})
        Me.ToolSummary.Name = "ToolSummary"
        Me.ToolSummary.Size = New System.Drawing.Size(165, 22)
        Me.ToolSummary.Text = "Results Summary"
        '
        'ToolSummaryInput
        '
        Me.ToolSummaryInput.Name = "ToolSummaryInput"
        Me.ToolSummaryInput.Size = New System.Drawing.Size(172, 22)
        Me.ToolSummaryInput.Text = "Include Input Data"
        '
        'ToolSummaryNoInput
        '
        Me.ToolSummaryNoInput.Name = "ToolSummaryNoInput"
        Me.ToolSummaryNoInput.Size = New System.Drawing.Size(172, 22)
        Me.ToolSummaryNoInput.Text = "Exclude Input Data"
        '
        'ToolAudit
        '
        Me.ToolAudit.Name = "ToolAudit"
        Me.ToolAudit.Size = New System.Drawing.Size(165, 22)
        Me.ToolAudit.Text = "Audit Trail"
        '
        'Help
        '
        Me.Help.Image = My.Resources.Resources.Questionmark
        Me.Help.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Help.Name = "Help"
        Me.Help.Size = New System.Drawing.Size(52, 22)
        Me.Help.Text = "Help"
        '
        'panelCoverComposite
        '
        Me.panelCoverComposite.Location = New System.Drawing.Point(0, 25)
        Me.panelCoverComposite.Name = "panelCoverComposite"
        Me.panelCoverComposite.Size = New System.Drawing.Size(113, 10)
        Me.panelCoverComposite.TabIndex = 418
        Me.panelCoverComposite.Visible = False
        '
        'StatusLabelDes2
        '
        Me.StatusLabelDes2.BackColor = System.Drawing.Color.Transparent
        Me.StatusLabelDes2.Name = "StatusLabelDes2"
        Me.StatusLabelDes2.Size = New System.Drawing.Size(70, 17)
        Me.StatusLabelDes2.Text = "Information"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusLabelDes2})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 710)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(828, 22)
        Me.StatusStrip1.TabIndex = 419
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'lblReport
        '
        Me.lblReport.AutoSize = True
        Me.lblReport.BackColor = System.Drawing.Color.Blue
        Me.lblReport.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReport.ForeColor = System.Drawing.Color.White
        Me.lblReport.Location = New System.Drawing.Point(290, 420)
        Me.lblReport.Name = "lblReport"
        Me.lblReport.Size = New System.Drawing.Size(345, 22)
        Me.lblReport.TabIndex = 442
        Me.lblReport.Text = "Please wait while summary is generated"
        Me.lblReport.Visible = False
        '
        'CompDesign
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(828, 732)
        Me.Controls.Add(Me.BacktoCompInput)
        Me.Controls.Add(Me._txtSecReo_11)
        Me.Controls.Add(Me._txtPunchShearCap_11)
        Me.Controls.Add(Me._txtPunchShear_11)
        Me.Controls.Add(Me._lblPointLoadNo_12)
        Me.Controls.Add(Me.BacktoSpans)
        Me.Controls.Add(Me.BacktoGraph)
        Me.Controls.Add(Me._txtFireDesOK_10)
        Me.Controls.Add(Me._txtFireDesOK_9)
        Me.Controls.Add(Me._txtFireDesOK_8)
        Me.Controls.Add(Me._txtFireDesOK_7)
        Me.Controls.Add(Me._txtFireDesOK_6)
        Me.Controls.Add(Me._txtFireDesOK_5)
        Me.Controls.Add(Me._txtFireDesOK_4)
        Me.Controls.Add(Me._txtFireDesOK_3)
        Me.Controls.Add(Me._txtFireDesOK_2)
        Me.Controls.Add(Me._txtFireDesOK_1)
        Me.Controls.Add(Me._txtFERReqd_10)
        Me.Controls.Add(Me._txtFERReqd_9)
        Me.Controls.Add(Me._txtFERReqd_8)
        Me.Controls.Add(Me._txtFERReqd_7)
        Me.Controls.Add(Me._txtFERReqd_6)
        Me.Controls.Add(Me._txtFERReqd_5)
        Me.Controls.Add(Me._txtFERReqd_4)
        Me.Controls.Add(Me._txtFERReqd_3)
        Me.Controls.Add(Me._txtFERReqd_2)
        Me.Controls.Add(Me._txtFERReqd_1)
        Me.Controls.Add(Me._txtAsec_10)
        Me.Controls.Add(Me._txtAsec_9)
        Me.Controls.Add(Me._txtAsec_8)
        Me.Controls.Add(Me._txtAsec_7)
        Me.Controls.Add(Me._txtAsec_6)
        Me.Controls.Add(Me._txtAsec_5)
        Me.Controls.Add(Me._txtAsec_4)
        Me.Controls.Add(Me._txtAsec_3)
        Me.Controls.Add(Me._txtAsec_2)
        Me.Controls.Add(Me._txtAsec_1)
        Me.Controls.Add(Me._txtPosMomCapDef_10)
        Me.Controls.Add(Me._txtPosMomCapDef_9)
        Me.Controls.Add(Me._txtPosMomCapDef_8)
        Me.Controls.Add(Me._txtPosMomCapDef_7)
        Me.Controls.Add(Me._txtPosMomCapDef_6)
        Me.Controls.Add(Me._txtPosMomCapDef_5)
        Me.Controls.Add(Me._txtPosMomCapDef_4)
        Me.Controls.Add(Me._txtPosMomCapDef_3)
        Me.Controls.Add(Me._txtPosMomCapDef_2)
        Me.Controls.Add(Me._txtPosMomCapDef_1)
        Me.Controls.Add(Me._txtShortTermMom_10)
        Me.Controls.Add(Me._txtShortTermMom_9)
        Me.Controls.Add(Me._txtShortTermMom_8)
        Me.Controls.Add(Me._txtShortTermMom_7)
        Me.Controls.Add(Me._txtShortTermMom_6)
        Me.Controls.Add(Me._txtShortTermMom_5)
        Me.Controls.Add(Me._txtShortTermMom_4)
        Me.Controls.Add(Me._txtShortTermMom_3)
        Me.Controls.Add(Me._txtShortTermMom_2)
        Me.Controls.Add(Me._txtShortTermMom_1)
        Me.Controls.Add(Me._txtBeamFlexCrack_11)
        Me.Controls.Add(Me._txtBeamFlexCrack_10)
        Me.Controls.Add(Me._txtBeamFlexCrack_9)
        Me.Controls.Add(Me._txtBeamFlexCrack_8)
        Me.Controls.Add(Me._txtBeamFlexCrack_7)
        Me.Controls.Add(Me._txtBeamFlexCrack_6)
        Me.Controls.Add(Me._txtBeamFlexCrack_5)
        Me.Controls.Add(Me._txtBeamFlexCrack_4)
        Me.Controls.Add(Me._txtBeamFlexCrack_3)
        Me.Controls.Add(Me._txtBeamFlexCrack_2)
        Me.Controls.Add(Me._txtBeamFlexCrack_1)
        Me.Controls.Add(Me._txtSlabFlexCrack_11)
        Me.Controls.Add(Me._txtSlabFlexCrack_10)
        Me.Controls.Add(Me._txtSlabFlexCrack_9)
        Me.Controls.Add(Me._txtSlabFlexCrack_8)
        Me.Controls.Add(Me._txtSlabFlexCrack_7)
        Me.Controls.Add(Me._txtSlabFlexCrack_6)
        Me.Controls.Add(Me._txtSlabFlexCrack_5)
        Me.Controls.Add(Me._txtSlabFlexCrack_4)
        Me.Controls.Add(Me._txtSlabFlexCrack_3)
        Me.Controls.Add(Me._txtSlabFlexCrack_2)
        Me.Controls.Add(Me._txtSlabFlexCrack_1)
        Me.Controls.Add(Me._txtShearOK_11)
        Me.Controls.Add(Me._txtShearOK_10)
        Me.Controls.Add(Me._txtShearOK_9)
        Me.Controls.Add(Me._txtShearOK_8)
        Me.Controls.Add(Me._txtShearOK_7)
        Me.Controls.Add(Me._txtShearOK_6)
        Me.Controls.Add(Me._txtShearOK_5)
        Me.Controls.Add(Me._txtShearOK_4)
        Me.Controls.Add(Me._txtShearOK_3)
        Me.Controls.Add(Me._txtShearOK_2)
        Me.Controls.Add(Me._txtShearOK_1)
        Me.Controls.Add(Me._txtShearCap_11)
        Me.Controls.Add(Me._txtShearCap_10)
        Me.Controls.Add(Me._txtShearCap_9)
        Me.Controls.Add(Me._txtShearCap_8)
        Me.Controls.Add(Me._txtShearCap_7)
        Me.Controls.Add(Me._txtShearCap_6)
        Me.Controls.Add(Me._txtShearCap_5)
        Me.Controls.Add(Me._txtShearCap_4)
        Me.Controls.Add(Me._txtShearCap_3)
        Me.Controls.Add(Me._txtShearCap_2)
        Me.Controls.Add(Me._txtShearCap_1)
        Me.Controls.Add(Me._txtShear_11)
        Me.Controls.Add(Me._txtShear_10)
        Me.Controls.Add(Me._txtShear_9)
        Me.Controls.Add(Me._txtShear_8)
        Me.Controls.Add(Me._txtShear_7)
        Me.Controls.Add(Me._txtShear_6)
        Me.Controls.Add(Me._txtShear_5)
        Me.Controls.Add(Me._txtShear_4)
        Me.Controls.Add(Me._txtShear_3)
        Me.Controls.Add(Me._txtShear_2)
        Me.Controls.Add(Me._txtShear_1)
        Me.Controls.Add(Me._txtNegMomOK_11)
        Me.Controls.Add(Me._txtNegMomOK_10)
        Me.Controls.Add(Me._txtNegMomOK_9)
        Me.Controls.Add(Me._txtNegMomOK_8)
        Me.Controls.Add(Me._txtNegMomOK_7)
        Me.Controls.Add(Me._txtNegMomOK_6)
        Me.Controls.Add(Me._txtNegMomOK_5)
        Me.Controls.Add(Me._txtNegMomOK_4)
        Me.Controls.Add(Me._txtNegMomOK_3)
        Me.Controls.Add(Me._txtNegMomOK_2)
        Me.Controls.Add(Me._txtNegMomOK_1)
        Me.Controls.Add(Me._txtNegMomCap_11)
        Me.Controls.Add(Me._txtNegMomCap_10)
        Me.Controls.Add(Me._txtNegMomCap_9)
        Me.Controls.Add(Me._txtNegMomCap_8)
        Me.Controls.Add(Me._txtNegMomCap_7)
        Me.Controls.Add(Me._txtNegMomCap_6)
        Me.Controls.Add(Me._txtNegMomCap_5)
        Me.Controls.Add(Me._txtNegMomCap_4)
        Me.Controls.Add(Me._txtNegMomCap_3)
        Me.Controls.Add(Me._txtNegMomCap_2)
        Me.Controls.Add(Me._txtNegMomCap_1)
        Me.Controls.Add(Me._txtNegReo_11)
        Me.Controls.Add(Me._txtNegReo_10)
        Me.Controls.Add(Me._txtNegReo_9)
        Me.Controls.Add(Me._txtNegReo_8)
        Me.Controls.Add(Me._txtNegReo_7)
        Me.Controls.Add(Me._txtNegReo_6)
        Me.Controls.Add(Me._txtNegReo_5)
        Me.Controls.Add(Me._txtNegReo_4)
        Me.Controls.Add(Me._txtNegReo_3)
        Me.Controls.Add(Me._txtNegReo_2)
        Me.Controls.Add(Me._txtNegReo_1)
        Me.Controls.Add(Me._txtNegMom_11)
        Me.Controls.Add(Me._txtNegMom_10)
        Me.Controls.Add(Me._txtNegMom_9)
        Me.Controls.Add(Me._txtNegMom_8)
        Me.Controls.Add(Me._txtNegMom_7)
        Me.Controls.Add(Me._txtNegMom_6)
        Me.Controls.Add(Me._txtNegMom_5)
        Me.Controls.Add(Me._txtNegMom_4)
        Me.Controls.Add(Me._txtNegMom_3)
        Me.Controls.Add(Me._txtNegMom_2)
        Me.Controls.Add(Me._txtNegMom_1)
        Me.Controls.Add(Me._txtSecReo_10)
        Me.Controls.Add(Me._txtSecReo_9)
        Me.Controls.Add(Me._txtSecReo_8)
        Me.Controls.Add(Me._txtSecReo_7)
        Me.Controls.Add(Me._txtSecReo_6)
        Me.Controls.Add(Me._txtSecReo_5)
        Me.Controls.Add(Me._txtSecReo_4)
        Me.Controls.Add(Me._txtSecReo_3)
        Me.Controls.Add(Me._txtSecReo_2)
        Me.Controls.Add(Me._txtSecReo_1)
        Me.Controls.Add(Me._txtPunchShearCap_10)
        Me.Controls.Add(Me._txtPunchShearCap_9)
        Me.Controls.Add(Me._txtPunchShearCap_8)
        Me.Controls.Add(Me._txtPunchShearCap_7)
        Me.Controls.Add(Me._txtPunchShearCap_6)
        Me.Controls.Add(Me._txtPunchShearCap_5)
        Me.Controls.Add(Me._txtPunchShearCap_4)
        Me.Controls.Add(Me._txtPunchShearCap_3)
        Me.Controls.Add(Me._txtPunchShearCap_2)
        Me.Controls.Add(Me._txtPunchShearCap_1)
        Me.Controls.Add(Me._txtPunchShear_10)
        Me.Controls.Add(Me._txtPunchShear_9)
        Me.Controls.Add(Me._txtPunchShear_8)
        Me.Controls.Add(Me._txtPunchShear_7)
        Me.Controls.Add(Me._txtPunchShear_6)
        Me.Controls.Add(Me._txtPunchShear_5)
        Me.Controls.Add(Me._txtPunchShear_4)
        Me.Controls.Add(Me._txtPunchShear_3)
        Me.Controls.Add(Me._txtPunchShear_2)
        Me.Controls.Add(Me._txtPunchShear_1)
        Me.Controls.Add(Me._txtCompositeDefOK_10)
        Me.Controls.Add(Me._txtCompositeDefOK_9)
        Me.Controls.Add(Me._txtCompositeDefOK_8)
        Me.Controls.Add(Me._txtCompositeDefOK_7)
        Me.Controls.Add(Me._txtCompositeDefOK_6)
        Me.Controls.Add(Me._txtCompositeDefOK_5)
        Me.Controls.Add(Me._txtCompositeDefOK_4)
        Me.Controls.Add(Me._txtCompositeDefOK_3)
        Me.Controls.Add(Me._txtCompositeDefOK_2)
        Me.Controls.Add(Me._txtCompositeDefOK_1)
        Me.Controls.Add(Me._txtMaxDef1_10)
        Me.Controls.Add(Me._txtMaxDef1_9)
        Me.Controls.Add(Me._txtMaxDef1_8)
        Me.Controls.Add(Me._txtMaxDef1_7)
        Me.Controls.Add(Me._txtMaxDef1_6)
        Me.Controls.Add(Me._txtMaxDef1_5)
        Me.Controls.Add(Me._txtMaxDef1_4)
        Me.Controls.Add(Me._txtMaxDef1_3)
        Me.Controls.Add(Me._txtMaxDef1_2)
        Me.Controls.Add(Me._txtMaxDef1_1)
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
        Me.Controls.Add(Me._txtPosMomOK_10)
        Me.Controls.Add(Me._txtPosMomOK_9)
        Me.Controls.Add(Me._txtPosMomOK_8)
        Me.Controls.Add(Me._txtPosMomOK_7)
        Me.Controls.Add(Me._txtPosMomOK_6)
        Me.Controls.Add(Me._txtPosMomOK_5)
        Me.Controls.Add(Me._txtPosMomOK_4)
        Me.Controls.Add(Me._txtPosMomOK_3)
        Me.Controls.Add(Me._txtPosMomOK_2)
        Me.Controls.Add(Me._txtPosMomOK_1)
        Me.Controls.Add(Me._txtPosMomCap_10)
        Me.Controls.Add(Me._txtPosMomCap_9)
        Me.Controls.Add(Me._txtPosMomCap_8)
        Me.Controls.Add(Me._txtPosMomCap_7)
        Me.Controls.Add(Me._txtPosMomCap_6)
        Me.Controls.Add(Me._txtPosMomCap_5)
        Me.Controls.Add(Me._txtPosMomCap_4)
        Me.Controls.Add(Me._txtPosMomCap_3)
        Me.Controls.Add(Me._txtPosMomCap_2)
        Me.Controls.Add(Me._txtPosMomCap_1)
        Me.Controls.Add(Me._txtPosMom_10)
        Me.Controls.Add(Me._txtPosMom_9)
        Me.Controls.Add(Me._txtPosMom_8)
        Me.Controls.Add(Me._txtPosMom_7)
        Me.Controls.Add(Me._txtPosMom_6)
        Me.Controls.Add(Me._txtPosMom_5)
        Me.Controls.Add(Me._txtPosMom_4)
        Me.Controls.Add(Me._txtPosMom_3)
        Me.Controls.Add(Me._txtPosMom_2)
        Me.Controls.Add(Me._txtPosMom_1)
        Me.Controls.Add(Me.lblReport)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.panelCoverComposite)
        Me.Controls.Add(Me.panelCover)
        Me.Controls.Add(Me.lblStageIIa)
        Me.Controls.Add(Me.lblNegMomComposite)
        Me.Controls.Add(Me.lblStageIIb)
        Me.Controls.Add(Me.lblSecondReo)
        Me.Controls.Add(Me.lblFireDesign)
        Me.Controls.Add(Me._lblSlabDepth_10)
        Me.Controls.Add(Me._lblSlabDepth_9)
        Me.Controls.Add(Me._lblSlabDepth_8)
        Me.Controls.Add(Me._lblSlabDepth_7)
        Me.Controls.Add(Me._lblSlabDepth_6)
        Me.Controls.Add(Me._lblSlabDepth_5)
        Me.Controls.Add(Me._lblSlabDepth_4)
        Me.Controls.Add(Me._lblSlabDepth_3)
        Me.Controls.Add(Me._lblSlabDepth_2)
        Me.Controls.Add(Me._lblSlabDepth_1)
        Me.Controls.Add(Me._lblSpan_10)
        Me.Controls.Add(Me._lblSpan_9)
        Me.Controls.Add(Me._lblSpan_8)
        Me.Controls.Add(Me._lblSpan_7)
        Me.Controls.Add(Me._lblSpan_6)
        Me.Controls.Add(Me._lblSpan_5)
        Me.Controls.Add(Me._lblSpan_4)
        Me.Controls.Add(Me._lblSpan_3)
        Me.Controls.Add(Me._lblSpan_2)
        Me.Controls.Add(Me._lblSpan_1)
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
        Me.Controls.Add(Me.lblMaxDef1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.cmdCapture)
        Me.Controls.Add(Me.cmdPrintForm)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.PictLogo)
        Me.Controls.Add(Me.lblSecReo)
        Me.Controls.Add(Me._lblPointLoadNo_11)
        Me.Controls.Add(Me._lblPointLoadNo_10)
        Me.Controls.Add(Me._lblPointLoadNo_9)
        Me.Controls.Add(Me._lblPointLoadNo_8)
        Me.Controls.Add(Me._lblPointLoadNo_7)
        Me.Controls.Add(Me._lblPointLoadNo_6)
        Me.Controls.Add(Me._lblPointLoadNo_5)
        Me.Controls.Add(Me._lblPointLoadNo_4)
        Me.Controls.Add(Me._lblPointLoadNo_3)
        Me.Controls.Add(Me._lblPointLoadNo_2)
        Me.Controls.Add(Me.lblPunchShearCap)
        Me.Controls.Add(Me.lblPunchShear)
        Me.Controls.Add(Me.lblBeamFlexCrack)
        Me.Controls.Add(Me.lblPosMomOK)
        Me.Controls.Add(Me.lblCompositeDefOK)
        Me.Controls.Add(Me.lblSlabDepthTitle)
        Me.Controls.Add(Me.lblFireDesOK)
        Me.Controls.Add(Me.lblFERReqd)
        Me.Controls.Add(Me.lblSpanLength)
        Me.Controls.Add(Me.lblAsec)
        Me.Controls.Add(Me.lblPosMomCapDef)
        Me.Controls.Add(Me.lblShortTermMom)
        Me.Controls.Add(Me.lblDef)
        Me.Controls.Add(Me.lblSlabFlexCrack)
        Me.Controls.Add(Me.lblShearOK)
        Me.Controls.Add(Me.lblShearCap)
        Me.Controls.Add(Me.lblShear)
        Me.Controls.Add(Me.lblNegMomOK)
        Me.Controls.Add(Me.lblNegMomCap)
        Me.Controls.Add(Me.lblNegReo)
        Me.Controls.Add(Me.lblNegMom)
        Me.Controls.Add(Me._lblSupportNo_11)
        Me.Controls.Add(Me._lblSupportNo_10)
        Me.Controls.Add(Me._lblSupportNo_9)
        Me.Controls.Add(Me._lblSupportNo_8)
        Me.Controls.Add(Me._lblSupportNo_7)
        Me.Controls.Add(Me._lblSupportNo_6)
        Me.Controls.Add(Me._lblSupportNo_5)
        Me.Controls.Add(Me._lblSupportNo_4)
        Me.Controls.Add(Me._lblSupportNo_3)
        Me.Controls.Add(Me._lblSupportNo_2)
        Me.Controls.Add(Me._lblSupportNo_1)
        Me.Controls.Add(Me.lblSupportNoTitle)
        Me.Controls.Add(Me.lblPosMomCap)
        Me.Controls.Add(Me.lblPosMom)
        Me.Controls.Add(Me.lblSpanNumber)
        Me.Controls.Add(Me.lblProjectName)
        Me.Controls.Add(Me.lblProject)
        Me.Controls.Add(Me._lblPointLoadNo_1)
        Me.Controls.Add(Me.txtInputInfo)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(4, 23)
        Me.Name = "CompDesign"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = "Design for Stage II Loading"
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
