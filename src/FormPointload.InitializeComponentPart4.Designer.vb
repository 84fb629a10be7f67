Partial Class FormPointload
Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(FormPointload))
        Me._ibiload_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ibiload_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ibiload_1.Location = New System.Drawing.Point(276, 224)
        Me._ibiload_1.Name = "_ibiload_1"
        Me._ibiload_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ibiload_1.Size = New System.Drawing.Size(57, 17)
        Me._ibiload_1.TabIndex = 10
        Me._ibiload_1.Text = "2"
        Me._ibiload_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._ibiload_1.Visible = False
        Me._ibiload_2.BackColor = System.Drawing.Color.Gainsboro
        Me._ibiload_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._ibiload_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._ibiload_2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ibiload_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ibiload_2.Location = New System.Drawing.Point(332, 224)
        Me._ibiload_2.Name = "_ibiload_2"
        Me._ibiload_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ibiload_2.Size = New System.Drawing.Size(57, 17)
        Me._ibiload_2.TabIndex = 9
        Me._ibiload_2.Text = "3"
        Me._ibiload_2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._ibiload_2.Visible = False
        Me._ibiload_3.BackColor = System.Drawing.Color.Gainsboro
        Me._ibiload_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._ibiload_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._ibiload_3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ibiload_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ibiload_3.Location = New System.Drawing.Point(388, 224)
        Me._ibiload_3.Name = "_ibiload_3"
        Me._ibiload_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ibiload_3.Size = New System.Drawing.Size(57, 17)
        Me._ibiload_3.TabIndex = 8
        Me._ibiload_3.Text = "4"
        Me._ibiload_3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._ibiload_3.Visible = False
        Me._ibiload_4.BackColor = System.Drawing.Color.Gainsboro
        Me._ibiload_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._ibiload_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._ibiload_4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ibiload_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ibiload_4.Location = New System.Drawing.Point(444, 224)
        Me._ibiload_4.Name = "_ibiload_4"
        Me._ibiload_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ibiload_4.Size = New System.Drawing.Size(57, 17)
        Me._ibiload_4.TabIndex = 7
        Me._ibiload_4.Text = "5"
        Me._ibiload_4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._ibiload_4.Visible = False
        Me._ibiload_5.BackColor = System.Drawing.Color.Gainsboro
        Me._ibiload_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._ibiload_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._ibiload_5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ibiload_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ibiload_5.Location = New System.Drawing.Point(500, 224)
        Me._ibiload_5.Name = "_ibiload_5"
        Me._ibiload_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ibiload_5.Size = New System.Drawing.Size(57, 17)
        Me._ibiload_5.TabIndex = 6
        Me._ibiload_5.Text = "6"
        Me._ibiload_5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._ibiload_5.Visible = False
        Me._ibiload_6.BackColor = System.Drawing.Color.Gainsboro
        Me._ibiload_6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._ibiload_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._ibiload_6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ibiload_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ibiload_6.Location = New System.Drawing.Point(556, 224)
        Me._ibiload_6.Name = "_ibiload_6"
        Me._ibiload_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ibiload_6.Size = New System.Drawing.Size(57, 17)
        Me._ibiload_6.TabIndex = 5
        Me._ibiload_6.Text = "7"
        Me._ibiload_6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._ibiload_6.Visible = False
        Me._ibiload_7.BackColor = System.Drawing.Color.Gainsboro
        Me._ibiload_7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._ibiload_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._ibiload_7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ibiload_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ibiload_7.Location = New System.Drawing.Point(612, 224)
        Me._ibiload_7.Name = "_ibiload_7"
        Me._ibiload_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ibiload_7.Size = New System.Drawing.Size(57, 17)
        Me._ibiload_7.TabIndex = 4
        Me._ibiload_7.Text = "8"
        Me._ibiload_7.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._ibiload_7.Visible = False
        Me._ibiload_8.BackColor = System.Drawing.Color.Gainsboro
        Me._ibiload_8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._ibiload_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._ibiload_8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ibiload_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ibiload_8.Location = New System.Drawing.Point(668, 224)
        Me._ibiload_8.Name = "_ibiload_8"
        Me._ibiload_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ibiload_8.Size = New System.Drawing.Size(57, 17)
        Me._ibiload_8.TabIndex = 3
        Me._ibiload_8.Text = "9"
        Me._ibiload_8.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._ibiload_8.Visible = False
        Me.ibiloadnumber.BackColor = System.Drawing.Color.Gainsboro
        Me.ibiloadnumber.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ibiloadnumber.Cursor = System.Windows.Forms.Cursors.Default
        Me.ibiloadnumber.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ibiloadnumber.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ibiloadnumber.Location = New System.Drawing.Point(12, 224)
        Me.ibiloadnumber.Name = "ibiloadnumber"
        Me.ibiloadnumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ibiloadnumber.Size = New System.Drawing.Size(209, 17)
        Me.ibiloadnumber.TabIndex = 2
        Me.ibiloadnumber.Text = "Load Number"
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.toolPrint, Me.Help})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(791, 25)
        Me.ToolStrip1.TabIndex = 225
        Me.ToolStrip1.Text = "ToolStrip1"
        Me.toolPrint.Image = My.Resources.Resources.print
        Me.toolPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.toolPrint.Name = "toolPrint"
        Me.toolPrint.Size = New System.Drawing.Size(52, 22)
        Me.toolPrint.Text = "Print"
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Size = New System.Drawing.Size(791, 708)
        Me.ShapeContainer1.TabIndex = 226
        Me.ShapeContainer1.TabStop = False
        Me.Line1.Location = New System.Drawing.Point(0, 0)
        Me.Line1.Name = "Line1"
        Me.Line1.Size = New System.Drawing.Size(100, 23)
        Me.Line1.TabIndex = 0
        Me.PicStartEnd.BackColor = System.Drawing.SystemColors.Control
        Me.PicStartEnd.BackgroundImage = CType(resources.GetObject("PicStartEnd.BackgroundImage"), System.Drawing.Image)
        Me.PicStartEnd.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PicStartEnd.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PicStartEnd.Cursor = System.Windows.Forms.Cursors.Default
        Me.PicStartEnd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PicStartEnd.Location = New System.Drawing.Point(469, 124)
        Me.PicStartEnd.Name = "PicStartEnd"
        Me.PicStartEnd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PicStartEnd.Size = New System.Drawing.Size(310, 89)
        Me.PicStartEnd.TabIndex = 227
        Me.PicStartEnd.TabStop = True
        Me.PicStartEnd.Tag = "NoScale"
        Me.PicStartEnd.Visible = False
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusLabelPtLd})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 686)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(791, 22)
        Me.StatusStrip1.TabIndex = 228
        Me.StatusStrip1.Text = "StatusStrip1"
        Me.StatusLabelPtLd.BackColor = System.Drawing.Color.Transparent
        Me.StatusLabelPtLd.Name = "StatusLabelPtLd"
        Me.StatusLabelPtLd.Size = New System.Drawing.Size(70, 17)
        Me.StatusLabelPtLd.Text = "Information"
        '
        '_cmbLoadType_0
        '
        Me._cmbLoadType_0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbLoadType_0.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmbLoadType_0.FormattingEnabled = True
        Me._cmbLoadType_0.Items.AddRange(New Object() {"Point", "Moving", "Line"})
        Me._cmbLoadType_0.Location = New System.Drawing.Point(220, 246)
        Me._cmbLoadType_0.MaxDropDownItems = 3
        Me._cmbLoadType_0.Name = "_cmbLoadType_0"
        Me._cmbLoadType_0.Size = New System.Drawing.Size(57, 23)
        Me._cmbLoadType_0.TabIndex = 229
        '
        '_cmbLoadType_1
        '
        Me._cmbLoadType_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbLoadType_1.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmbLoadType_1.FormattingEnabled = True
        Me._cmbLoadType_1.Items.AddRange(New Object() {"Point", "Moving", "Line"})
        Me._cmbLoadType_1.Location = New System.Drawing.Point(276, 246)
        Me._cmbLoadType_1.Name = "_cmbLoadType_1"
        Me._cmbLoadType_1.Size = New System.Drawing.Size(57, 23)
        Me._cmbLoadType_1.TabIndex = 230
        Me._cmbLoadType_1.Visible = False
        '
        '_cmbLoadType_2
        '
        Me._cmbLoadType_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbLoadType_2.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmbLoadType_2.FormattingEnabled = True
        Me._cmbLoadType_2.Items.AddRange(New Object() {"Point", "Moving", "Line"})
        Me._cmbLoadType_2.Location = New System.Drawing.Point(332, 246)
        Me._cmbLoadType_2.Name = "_cmbLoadType_2"
        Me._cmbLoadType_2.Size = New System.Drawing.Size(57, 23)
        Me._cmbLoadType_2.TabIndex = 231
        Me._cmbLoadType_2.Visible = False
        '
        '_cmbLoadType_3
        '
        Me._cmbLoadType_3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbLoadType_3.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmbLoadType_3.FormattingEnabled = True
        Me._cmbLoadType_3.Items.AddRange(New Object() {"Point", "Moving", "Line"})
        Me._cmbLoadType_3.Location = New System.Drawing.Point(388, 246)
        Me._cmbLoadType_3.Name = "_cmbLoadType_3"
        Me._cmbLoadType_3.Size = New System.Drawing.Size(57, 23)
        Me._cmbLoadType_3.TabIndex = 231
        Me._cmbLoadType_3.Visible = False
        '
        '_cmbLoadType_4
        '
        Me._cmbLoadType_4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbLoadType_4.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmbLoadType_4.FormattingEnabled = True
        Me._cmbLoadType_4.Items.AddRange(New Object() {"Point", "Moving", "Line"})
        Me._cmbLoadType_4.Location = New System.Drawing.Point(444, 246)
        Me._cmbLoadType_4.Name = "_cmbLoadType_4"
        Me._cmbLoadType_4.Size = New System.Drawing.Size(57, 23)
        Me._cmbLoadType_4.TabIndex = 232
        Me._cmbLoadType_4.Visible = False
        '
        '_cmbLoadType_5
        '
        Me._cmbLoadType_5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbLoadType_5.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmbLoadType_5.FormattingEnabled = True
        Me._cmbLoadType_5.Items.AddRange(New Object() {"Point", "Moving", "Line"})
        Me._cmbLoadType_5.Location = New System.Drawing.Point(500, 246)
        Me._cmbLoadType_5.Name = "_cmbLoadType_5"
        Me._cmbLoadType_5.Size = New System.Drawing.Size(57, 23)
        Me._cmbLoadType_5.TabIndex = 233
        Me._cmbLoadType_5.Visible = False
        '
        '_cmbLoadType_6
        '
        Me._cmbLoadType_6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbLoadType_6.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmbLoadType_6.FormattingEnabled = True
        Me._cmbLoadType_6.Items.AddRange(New Object() {"Point", "Moving", "Line"})
        Me._cmbLoadType_6.Location = New System.Drawing.Point(556, 246)
        Me._cmbLoadType_6.Name = "_cmbLoadType_6"
        Me._cmbLoadType_6.Size = New System.Drawing.Size(57, 23)
        Me._cmbLoadType_6.TabIndex = 234
        Me._cmbLoadType_6.Visible = False
        '
        '_cmbLoadType_7
        '
        Me._cmbLoadType_7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbLoadType_7.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmbLoadType_7.FormattingEnabled = True
        Me._cmbLoadType_7.Items.AddRange(New Object() {"Point", "Moving", "Line"})
        Me._cmbLoadType_7.Location = New System.Drawing.Point(612, 246)
        Me._cmbLoadType_7.Name = "_cmbLoadType_7"
        Me._cmbLoadType_7.Size = New System.Drawing.Size(57, 23)
        Me._cmbLoadType_7.TabIndex = 235
        Me._cmbLoadType_7.Visible = False
        '
        '_cmbLoadType_8
        '
        Me._cmbLoadType_8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbLoadType_8.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmbLoadType_8.FormattingEnabled = True
        Me._cmbLoadType_8.Items.AddRange(New Object() {"Point", "Moving", "Line"})
        Me._cmbLoadType_8.Location = New System.Drawing.Point(668, 246)
        Me._cmbLoadType_8.Name = "_cmbLoadType_8"
        Me._cmbLoadType_8.Size = New System.Drawing.Size(57, 23)
        Me._cmbLoadType_8.TabIndex = 236
        Me._cmbLoadType_8.Visible = False
        '
        '_cmbLoadType_9
        '
        Me._cmbLoadType_9.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbLoadType_9.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmbLoadType_9.FormattingEnabled = True
        Me._cmbLoadType_9.Items.AddRange(New Object() {"Point", "Moving", "Line"})
        Me._cmbLoadType_9.Location = New System.Drawing.Point(724, 246)
        Me._cmbLoadType_9.Name = "_cmbLoadType_9"
        Me._cmbLoadType_9.Size = New System.Drawing.Size(57, 23)
        Me._cmbLoadType_9.TabIndex = 237
        Me._cmbLoadType_9.Visible = False
        '
        '_cmbWheel_0
        '
        Me._cmbWheel_0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbWheel_0.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmbWheel_0.FormattingEnabled = True
        Me._cmbWheel_0.Items.AddRange(New Object() {"Yes", "No"})
        Me._cmbWheel_0.Location = New System.Drawing.Point(220, 268)
        Me._cmbWheel_0.Name = "_cmbWheel_0"
        Me._cmbWheel_0.Size = New System.Drawing.Size(57, 23)
        Me._cmbWheel_0.TabIndex = 238
        '
        '_cmbWheel_1
        '
        Me._cmbWheel_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbWheel_1.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmbWheel_1.FormattingEnabled = True
        Me._cmbWheel_1.Items.AddRange(New Object() {"Yes", "No"})
        Me._cmbWheel_1.Location = New System.Drawing.Point(276, 268)
        Me._cmbWheel_1.Name = "_cmbWheel_1"
        Me._cmbWheel_1.Size = New System.Drawing.Size(57, 23)
        Me._cmbWheel_1.TabIndex = 239
        Me._cmbWheel_1.Visible = False
        '
        '_cmbWheel_2
        '
        Me._cmbWheel_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbWheel_2.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmbWheel_2.FormattingEnabled = True
        Me._cmbWheel_2.Items.AddRange(New Object() {"Yes", "No"})
        Me._cmbWheel_2.Location = New System.Drawing.Point(332, 268)
        Me._cmbWheel_2.Name = "_cmbWheel_2"
        Me._cmbWheel_2.Size = New System.Drawing.Size(57, 23)
        Me._cmbWheel_2.TabIndex = 240
        Me._cmbWheel_2.Visible = False
        '
        '_cmbWheel_3
        '
        Me._cmbWheel_3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbWheel_3.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmbWheel_3.FormattingEnabled = True
        Me._cmbWheel_3.Items.AddRange(New Object() {"Yes", "No"})
        Me._cmbWheel_3.Location = New System.Drawing.Point(387, 268)
        Me._cmbWheel_3.Name = "_cmbWheel_3"
        Me._cmbWheel_3.Size = New System.Drawing.Size(57, 23)
        Me._cmbWheel_3.TabIndex = 241
        Me._cmbWheel_3.Visible = False
        '
        '_cmbWheel_4
        '
        Me._cmbWheel_4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbWheel_4.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmbWheel_4.FormattingEnabled = True
        Me._cmbWheel_4.Items.AddRange(New Object() {"Yes", "No"})
        Me._cmbWheel_4.Location = New System.Drawing.Point(444, 268)
        Me._cmbWheel_4.Name = "_cmbWheel_4"
        Me._cmbWheel_4.Size = New System.Drawing.Size(57, 23)
        Me._cmbWheel_4.TabIndex = 242
        Me._cmbWheel_4.Visible = False
        '
        '_cmbWheel_5
        '
        Me._cmbWheel_5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbWheel_5.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmbWheel_5.FormattingEnabled = True
        Me._cmbWheel_5.Items.AddRange(New Object() {"Yes", "No"})
        Me._cmbWheel_5.Location = New System.Drawing.Point(500, 268)
        Me._cmbWheel_5.Name = "_cmbWheel_5"
        Me._cmbWheel_5.Size = New System.Drawing.Size(57, 23)
        Me._cmbWheel_5.TabIndex = 243
        Me._cmbWheel_5.Visible = False
        '
        '_cmbWheel_6
        '
        Me._cmbWheel_6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbWheel_6.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmbWheel_6.FormattingEnabled = True
        Me._cmbWheel_6.Items.AddRange(New Object() {"Yes", "No"})
        Me._cmbWheel_6.Location = New System.Drawing.Point(556, 268)
        Me._cmbWheel_6.Name = "_cmbWheel_6"
        Me._cmbWheel_6.Size = New System.Drawing.Size(57, 23)
        Me._cmbWheel_6.TabIndex = 244
        Me._cmbWheel_6.Visible = False
        '
        '_cmbWheel_7
        '
        Me._cmbWheel_7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbWheel_7.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmbWheel_7.FormattingEnabled = True
        Me._cmbWheel_7.Items.AddRange(New Object() {"Yes", "No"})
        Me._cmbWheel_7.Location = New System.Drawing.Point(612, 268)
        Me._cmbWheel_7.Name = "_cmbWheel_7"
        Me._cmbWheel_7.Size = New System.Drawing.Size(57, 23)
        Me._cmbWheel_7.TabIndex = 245
        Me._cmbWheel_7.Visible = False
        '
        '_cmbWheel_8
        '
        Me._cmbWheel_8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbWheel_8.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmbWheel_8.FormattingEnabled = True
        Me._cmbWheel_8.Items.AddRange(New Object() {"Yes", "No"})
        Me._cmbWheel_8.Location = New System.Drawing.Point(668, 268)
        Me._cmbWheel_8.Name = "_cmbWheel_8"
        Me._cmbWheel_8.Size = New System.Drawing.Size(57, 23)
        Me._cmbWheel_8.TabIndex = 246
        Me._cmbWheel_8.Visible = False
        '
        '_cmbWheel_9
        '
        Me._cmbWheel_9.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbWheel_9.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmbWheel_9.FormattingEnabled = True
        Me._cmbWheel_9.Items.AddRange(New Object() {"Yes", "No"})
        Me._cmbWheel_9.Location = New System.Drawing.Point(724, 268)
        Me._cmbWheel_9.Name = "_cmbWheel_9"
        Me._cmbWheel_9.Size = New System.Drawing.Size(57, 23)
        Me._cmbWheel_9.TabIndex = 247
        Me._cmbWheel_9.Visible = False
        '
        'frapointload
        '
        Me.frapointload.BackColor = System.Drawing.Color.Transparent
        Me.frapointload.Controls.Add(Me._txtloadlength_9)
        Me.frapointload.Controls.Add(Me._txtloadlength_8)
        Me.frapointload.Controls.Add(Me._txtloadlength_7)
        Me.frapointload.Controls.Add(Me._txtloadlength_6)
        Me.frapointload.Controls.Add(Me._txtloadlength_5)
        Me.frapointload.Controls.Add(Me._txtloadlength_4)
        Me.frapointload.Controls.Add(Me._txtloadlength_3)
        Me.frapointload.Controls.Add(Me._txtloadlength_2)
        Me.frapointload.Controls.Add(Me._txtloadlength_1)
        Me.frapointload.Controls.Add(Me._txtloadlength_0)
        Me.frapointload.Controls.Add(Me._txtloadwidth_9)
        Me.frapointload.Controls.Add(Me._txtloadwidth_8)
        Me.frapointload.Controls.Add(Me._txtloadwidth_7)
        Me.frapointload.Controls.Add(Me._txtloadwidth_6)
        Me.frapointload.Controls.Add(Me._txtloadwidth_5)
        Me.frapointload.Controls.Add(Me._txtloadwidth_4)
        Me.frapointload.Controls.Add(Me._txtloadwidth_3)
        Me.frapointload.Controls.Add(Me._txtloadwidth_2)
        Me.frapointload.Controls.Add(Me._txtloadwidth_1)
        Me.frapointload.Controls.Add(Me._txtloadwidth_0)
        Me.frapointload.Controls.Add(Me.ibiloadLength)
        Me.frapointload.Controls.Add(Me.ibiloadwidth)
        Me.frapointload.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frapointload.Location = New System.Drawing.Point(8, 373)
        Me.frapointload.Name = "frapointload"
        Me.frapointload.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frapointload.Size = New System.Drawing.Size(777, 72)
        Me.frapointload.TabIndex = 35
        Me.frapointload.TabStop = False
        Me.frapointload.Text = "Point Load Specifications"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(-300, 600)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(62, 26)
        Me.Button1.TabIndex = 248
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Help
        '
        Me.Help.Image = My.Resources.Resources.Questionmark
        Me.Help.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Help.Name = "Help"
        Me.Help.Size = New System.Drawing.Size(52, 22)
        Me.Help.Text = "Help"
        Me.Help.ToolTipText = "Help for this screen"
        '
        'FormPointload
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(791, 708)
        Me.Controls.Add(Me.DrawPointLine)
        Me.Controls.Add(Me.BackToComposite)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me._cmbWheel_9)
        Me.Controls.Add(Me._cmbWheel_8)
        Me.Controls.Add(Me._cmbWheel_7)
        Me.Controls.Add(Me._cmbWheel_6)
        Me.Controls.Add(Me._cmbWheel_5)
        Me.Controls.Add(Me._cmbWheel_4)
        Me.Controls.Add(Me._cmbWheel_3)
        Me.Controls.Add(Me._cmbWheel_2)
        Me.Controls.Add(Me._cmbWheel_1)
        Me.Controls.Add(Me._cmbWheel_0)
        Me.Controls.Add(Me._cmbLoadType_9)
        Me.Controls.Add(Me._cmbLoadType_8)
        Me.Controls.Add(Me._cmbLoadType_7)
        Me.Controls.Add(Me._cmbLoadType_6)
        Me.Controls.Add(Me._cmbLoadType_5)
        Me.Controls.Add(Me._cmbLoadType_4)
        Me.Controls.Add(Me._cmbLoadType_2)
        Me.Controls.Add(Me._cmbLoadType_3)
        Me.Controls.Add(Me._cmbLoadType_1)
        Me.Controls.Add(Me._cmbLoadType_0)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.PicLoadLength)
        Me.Controls.Add(Me.PicLoadWidth)
        Me.Controls.Add(Me.PicStatic)
        Me.Controls.Add(Me.PicStartEnd)
        Me.Controls.Add(Me.PicWheel)
        Me.Controls.Add(Me.picDraw)
        Me.Controls.Add(Me.framovinglocation)
        Me.Controls.Add(Me.frapointload)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.PicLineWidth)
        Me.Controls.Add(Me.PictLogo)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.cmdCapture)
        Me.Controls.Add(Me.cmdPrintForm)
        Me.Controls.Add(Me._txtLoadClassification_9)
        Me.Controls.Add(Me._txtLoadClassification_8)
        Me.Controls.Add(Me._txtLoadClassification_7)
        Me.Controls.Add(Me._txtLoadClassification_6)
        Me.Controls.Add(Me._txtLoadClassification_5)
        Me.Controls.Add(Me._txtLoadClassification_4)
        Me.Controls.Add(Me._txtLoadClassification_3)
        Me.Controls.Add(Me._txtLoadClassification_2)
        Me.Controls.Add(Me._txtLoadClassification_1)
        Me.Controls.Add(Me._txtLoadClassification_0)
        Me.Controls.Add(Me.fralineload)
        Me.Controls.Add(Me._txtxcoordinate_9)
        Me.Controls.Add(Me._txtxcoordinate_8)
        Me.Controls.Add(Me._txtxcoordinate_7)
        Me.Controls.Add(Me._txtxcoordinate_6)
        Me.Controls.Add(Me._txtxcoordinate_5)
        Me.Controls.Add(Me._txtxcoordinate_4)
        Me.Controls.Add(Me._txtxcoordinate_3)
        Me.Controls.Add(Me._txtxcoordinate_2)
        Me.Controls.Add(Me._txtxcoordinate_1)
        Me.Controls.Add(Me._txtxcoordinate_0)
        Me.Controls.Add(Me._txtloadvalue_9)
        Me.Controls.Add(Me._txtloadvalue_8)
        Me.Controls.Add(Me._txtloadvalue_7)
        Me.Controls.Add(Me._txtloadvalue_6)
        Me.Controls.Add(Me._txtloadvalue_5)
        Me.Controls.Add(Me._txtloadvalue_4)
        Me.Controls.Add(Me._txtloadvalue_3)
        Me.Controls.Add(Me._txtloadvalue_2)
        Me.Controls.Add(Me._txtloadvalue_1)
        Me.Controls.Add(Me._txtloadvalue_0)
        Me.Controls.Add(Me.txtnoofload)
        Me.Controls.Add(Me.LblWheel)
        Me.Controls.Add(Me.lblLoadType)
        Me.Controls.Add(Me.lblLoadInfo)
        Me.Controls.Add(Me._lblSpanLength_1)
        Me.Controls.Add(Me._lblSpanLength_0)
        Me.Controls.Add(Me._lblSlabDepth_0)
        Me.Controls.Add(Me._lblSpanLength_2)
        Me.Controls.Add(Me._lblSpanLength_3)
        Me.Controls.Add(Me._lblSpanLength_4)
        Me.Controls.Add(Me._lblSpanLength_5)
        Me.Controls.Add(Me._lblSpanLength_6)
        Me.Controls.Add(Me._lblSpanLength_7)
        Me.Controls.Add(Me._lblSpanLength_8)
        Me.Controls.Add(Me._lblSpanLength_9)
        Me.Controls.Add(Me._lblSpanLength_10)
        Me.Controls.Add(Me._lblSlabDepth_1)
        Me.Controls.Add(Me._lblSlabDepth_2)
        Me.Controls.Add(Me._lblSlabDepth_3)
        Me.Controls.Add(Me._lblSlabDepth_4)
        Me.Controls.Add(Me._lblSlabDepth_5)
        Me.Controls.Add(Me._lblSlabDepth_6)
        Me.Controls.Add(Me._lblSlabDepth_7)
        Me.Controls.Add(Me._lblSlabDepth_8)
        Me.Controls.Add(Me._lblSlabDepth_9)
        Me.Controls.Add(Me._lblSlabDepth_10)
        Me.Controls.Add(Me.lblProject)
        Me.Controls.Add(Me.lblProjectName)
        Me.Controls.Add(Me._lblSpanNo_1)
        Me.Controls.Add(Me._lblSpanNo_2)
        Me.Controls.Add(Me._lblSpanNo_3)
        Me.Controls.Add(Me._lblSpanNo_4)
        Me.Controls.Add(Me._lblSpanNo_5)
        Me.Controls.Add(Me._lblSpanNo_6)
        Me.Controls.Add(Me._lblSpanNo_7)
        Me.Controls.Add(Me._lblSpanNo_8)
        Me.Controls.Add(Me._lblSpanNo_9)
        Me.Controls.Add(Me._lblSpanNo_10)
        Me.Controls.Add(Me._lblSpanNo_0)
        Me.Controls.Add(Me.ibiLoadClassification)
        Me.Controls.Add(Me._ibiload_9)
        Me.Controls.Add(Me.ibixcoordinate)
        Me.Controls.Add(Me.ibiloadvalue)
        Me.Controls.Add(Me._ibiload_0)
        Me.Controls.Add(Me._ibiload_1)
        Me.Controls.Add(Me._ibiload_2)
        Me.Controls.Add(Me._ibiload_3)
        Me.Controls.Add(Me._ibiload_4)
        Me.Controls.Add(Me._ibiload_5)
        Me.Controls.Add(Me._ibiload_6)
        Me.Controls.Add(Me._ibiload_7)
        Me.Controls.Add(Me._ibiload_8)
        Me.Controls.Add(Me.ibiloadnumber)
        Me.Controls.Add(Me.ibinoofload)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(17, 70)
        Me.Name = "FormPointload"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = "Point Load Input"
        Me.Text = "Obsatra JalroLia® Point/Line/Moving/Wheel Load Input"
        CType(Me.picDraw, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.framovinglocation.ResumeLayout(False)
        Me.framovinglocation.PerformLayout()
        Me.fralineload.ResumeLayout(False)
        Me.fralineload.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.frapointload.ResumeLayout(False)
        Me.frapointload.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub


End Class
