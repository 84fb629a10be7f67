Partial Class ChangePropPos
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ChangePropPos))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me._picProp_11 = New System.Windows.Forms.PictureBox()
        Me._picProp_10 = New System.Windows.Forms.PictureBox()
        Me._picProp_9 = New System.Windows.Forms.PictureBox()
        Me._picProp_8 = New System.Windows.Forms.PictureBox()
        Me._picProp_7 = New System.Windows.Forms.PictureBox()
        Me._picProp_6 = New System.Windows.Forms.PictureBox()
        Me._picProp_5 = New System.Windows.Forms.PictureBox()
        Me._picProp_4 = New System.Windows.Forms.PictureBox()
        Me._picProp_3 = New System.Windows.Forms.PictureBox()
        Me._picProp_2 = New System.Windows.Forms.PictureBox()
        Me._picProp_1 = New System.Windows.Forms.PictureBox()
        Me._txtBlockSpan_10 = New System.Windows.Forms.TextBox()
        Me._txtBlockSpan_9 = New System.Windows.Forms.TextBox()
        Me._txtBlockSpan_8 = New System.Windows.Forms.TextBox()
        Me._txtBlockSpan_7 = New System.Windows.Forms.TextBox()
        Me._txtBlockSpan_6 = New System.Windows.Forms.TextBox()
        Me._txtBlockSpan_5 = New System.Windows.Forms.TextBox()
        Me._txtBlockSpan_4 = New System.Windows.Forms.TextBox()
        Me._txtBlockSpan_3 = New System.Windows.Forms.TextBox()
        Me._txtBlockSpan_2 = New System.Windows.Forms.TextBox()
        Me._txtBlockSpan_1 = New System.Windows.Forms.TextBox()
        Me._lblBlockSpan_10 = New System.Windows.Forms.Label()
        Me._lblBlockSpan_9 = New System.Windows.Forms.Label()
        Me._lblBlockSpan_8 = New System.Windows.Forms.Label()
        Me._lblBlockSpan_7 = New System.Windows.Forms.Label()
        Me._lblBlockSpan_6 = New System.Windows.Forms.Label()
        Me._lblBlockSpan_5 = New System.Windows.Forms.Label()
        Me._lblBlockSpan_4 = New System.Windows.Forms.Label()
        Me._lblBlockSpan_3 = New System.Windows.Forms.Label()
        Me._lblBlockSpan_2 = New System.Windows.Forms.Label()
        Me._lblBlockSpan_1 = New System.Windows.Forms.Label()
        Me.PrevBlock = New System.Windows.Forms.Button()
        Me.NextBlock = New System.Windows.Forms.Button()
        Me.AddPropFrame = New System.Windows.Forms.Button()
        Me.CancelChanges = New System.Windows.Forms.Button()
        Me.cmdReAnalyse = New System.Windows.Forms.Button()
        Me.PicSpans = New System.Windows.Forms.PictureBox()
        Me.lblNewSpans = New System.Windows.Forms.Label()
        Me.lblOldSpans = New System.Windows.Forms.Label()
        Me.PicPropDelete = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DeleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.Help = New System.Windows.Forms.ToolStripButton()
        Me.Button1 = New System.Windows.Forms.Button()
        CType(Me._picProp_11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._picProp_10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._picProp_9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._picProp_8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._picProp_7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._picProp_6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._picProp_5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._picProp_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._picProp_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._picProp_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._picProp_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicSpans, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PicSpans.SuspendLayout()
        Me.PicPropDelete.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        '_picProp_11
        '
        Me._picProp_11.BackColor = System.Drawing.Color.White
        Me._picProp_11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._picProp_11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._picProp_11.ForeColor = System.Drawing.SystemColors.ControlText
        Me._picProp_11.Location = New System.Drawing.Point(504, 112)
        Me._picProp_11.Name = "_picProp_11"
        Me._picProp_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._picProp_11.Size = New System.Drawing.Size(18, 25)
        Me._picProp_11.TabIndex = 36
        Me._picProp_11.TabStop = False
        Me.ToolTip1.SetToolTip(Me._picProp_11, "Click on this box and drag it to move prop position. To delete a prop or frame, c" & _
        "lick on the prop/frame and press delete.")
        Me._picProp_11.Visible = False
        '
        '_picProp_10
        '
        Me._picProp_10.BackColor = System.Drawing.Color.White
        Me._picProp_10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._picProp_10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._picProp_10.ForeColor = System.Drawing.SystemColors.ControlText
        Me._picProp_10.Location = New System.Drawing.Point(480, 112)
        Me._picProp_10.Name = "_picProp_10"
        Me._picProp_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._picProp_10.Size = New System.Drawing.Size(18, 25)
        Me._picProp_10.TabIndex = 33
        Me._picProp_10.TabStop = False
        Me.ToolTip1.SetToolTip(Me._picProp_10, "Click on this box and drag it to move prop position. To delete a prop or frame, c" & _
        "lick on the prop/frame and press delete.")
        '
        '_picProp_9
        '
        Me._picProp_9.BackColor = System.Drawing.Color.White
        Me._picProp_9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._picProp_9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._picProp_9.ForeColor = System.Drawing.SystemColors.ControlText
        Me._picProp_9.Location = New System.Drawing.Point(455, 112)
        Me._picProp_9.Name = "_picProp_9"
        Me._picProp_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._picProp_9.Size = New System.Drawing.Size(18, 25)
        Me._picProp_9.TabIndex = 32
        Me._picProp_9.TabStop = False
        Me.ToolTip1.SetToolTip(Me._picProp_9, "Click on this box and drag it to move prop position. To delete a prop or frame, c" & _
        "lick on the prop/frame and press delete.")
        '
        '_picProp_8
        '
        Me._picProp_8.BackColor = System.Drawing.Color.White
        Me._picProp_8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._picProp_8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._picProp_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me._picProp_8.Location = New System.Drawing.Point(432, 112)
        Me._picProp_8.Name = "_picProp_8"
        Me._picProp_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._picProp_8.Size = New System.Drawing.Size(18, 25)
        Me._picProp_8.TabIndex = 31
        Me._picProp_8.TabStop = False
        Me.ToolTip1.SetToolTip(Me._picProp_8, "Click on this box and drag it to move prop position. To delete a prop or frame, c" & _
        "lick on the prop/frame and press delete.")
        '
        '_picProp_7
        '
        Me._picProp_7.BackColor = System.Drawing.Color.White
        Me._picProp_7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._picProp_7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._picProp_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me._picProp_7.Location = New System.Drawing.Point(408, 113)
        Me._picProp_7.Name = "_picProp_7"
        Me._picProp_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._picProp_7.Size = New System.Drawing.Size(18, 25)
        Me._picProp_7.TabIndex = 30
        Me._picProp_7.TabStop = False
        Me.ToolTip1.SetToolTip(Me._picProp_7, "Click on this box and drag it to move prop position. To delete a prop or frame, c" & _
        "lick on the prop/frame and press delete.")
        '
        '_picProp_6
        '
        Me._picProp_6.BackColor = System.Drawing.Color.White
        Me._picProp_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._picProp_6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._picProp_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me._picProp_6.Location = New System.Drawing.Point(383, 113)
        Me._picProp_6.Name = "_picProp_6"
        Me._picProp_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._picProp_6.Size = New System.Drawing.Size(18, 25)
        Me._picProp_6.TabIndex = 29
        Me._picProp_6.TabStop = False
        Me.ToolTip1.SetToolTip(Me._picProp_6, "Click on this box and drag it to move prop position. To delete a prop or frame, c" & _
        "lick on the prop/frame and press delete.")
        '
        '_picProp_5
        '
        Me._picProp_5.BackColor = System.Drawing.Color.White
        Me._picProp_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._picProp_5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._picProp_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._picProp_5.Location = New System.Drawing.Point(360, 112)
        Me._picProp_5.Name = "_picProp_5"
        Me._picProp_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._picProp_5.Size = New System.Drawing.Size(18, 25)
        Me._picProp_5.TabIndex = 28
        Me._picProp_5.TabStop = False
        Me.ToolTip1.SetToolTip(Me._picProp_5, "Click on this box and drag it to move prop position. To delete a prop or frame, c" & _
        "lick on the prop/frame and press delete.")
        '
        '_picProp_4
        '
        Me._picProp_4.BackColor = System.Drawing.Color.White
        Me._picProp_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._picProp_4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._picProp_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._picProp_4.Location = New System.Drawing.Point(336, 112)
        Me._picProp_4.Name = "_picProp_4"
        Me._picProp_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._picProp_4.Size = New System.Drawing.Size(18, 25)
        Me._picProp_4.TabIndex = 27
        Me._picProp_4.TabStop = False
        Me.ToolTip1.SetToolTip(Me._picProp_4, "Click on this box and drag it to move prop position. To delete a prop or frame, c" & _
        "lick on the prop/frame and press delete.")
        '
        '_picProp_3
        '
        Me._picProp_3.BackColor = System.Drawing.Color.White
        Me._picProp_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._picProp_3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._picProp_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._picProp_3.Location = New System.Drawing.Point(312, 112)
        Me._picProp_3.Name = "_picProp_3"
        Me._picProp_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._picProp_3.Size = New System.Drawing.Size(18, 25)
        Me._picProp_3.TabIndex = 26
        Me._picProp_3.TabStop = False
        Me.ToolTip1.SetToolTip(Me._picProp_3, "Click on this box and drag it to move prop position. To delete a prop or frame, c" & _
        "lick on the prop/frame and press delete.")
        '
        '_picProp_2
        '
        Me._picProp_2.BackColor = System.Drawing.Color.White
        Me._picProp_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._picProp_2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._picProp_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._picProp_2.Location = New System.Drawing.Point(288, 113)
        Me._picProp_2.Name = "_picProp_2"
        Me._picProp_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._picProp_2.Size = New System.Drawing.Size(18, 25)
        Me._picProp_2.TabIndex = 25
        Me._picProp_2.TabStop = False
        Me.ToolTip1.SetToolTip(Me._picProp_2, "Click on this box and drag it to move prop position. To delete a prop or frame, c" & _
        "lick on the prop/frame and press delete.")
        '
        '_picProp_1
        '
        Me._picProp_1.BackColor = System.Drawing.Color.White
        Me._picProp_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._picProp_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._picProp_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._picProp_1.Location = New System.Drawing.Point(262, 113)
        Me._picProp_1.Name = "_picProp_1"
        Me._picProp_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._picProp_1.Size = New System.Drawing.Size(18, 25)
        Me._picProp_1.TabIndex = 24
        Me._picProp_1.TabStop = False
        Me.ToolTip1.SetToolTip(Me._picProp_1, "Click on this box and drag it to move prop position. To delete a prop or frame, c" & _
        "lick on the prop/frame and press delete.")
        '
        '_txtBlockSpan_10
        '
        Me._txtBlockSpan_10.AcceptsReturn = True
        Me._txtBlockSpan_10.BackColor = System.Drawing.SystemColors.Window
        Me._txtBlockSpan_10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtBlockSpan_10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtBlockSpan_10.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtBlockSpan_10.Location = New System.Drawing.Point(584, 216)
        Me._txtBlockSpan_10.MaxLength = 0
        Me._txtBlockSpan_10.Multiline = True
        Me._txtBlockSpan_10.Name = "_txtBlockSpan_10"
        Me._txtBlockSpan_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtBlockSpan_10.Size = New System.Drawing.Size(65, 19)
        Me._txtBlockSpan_10.TabIndex = 22
        Me._txtBlockSpan_10.Text = "Text1"
        Me._txtBlockSpan_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtBlockSpan_10, "Change the values in these boxes to represent new spans with props moved.")
        '
        '_txtBlockSpan_9
        '
        Me._txtBlockSpan_9.AcceptsReturn = True
        Me._txtBlockSpan_9.BackColor = System.Drawing.SystemColors.Window
        Me._txtBlockSpan_9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtBlockSpan_9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtBlockSpan_9.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtBlockSpan_9.Location = New System.Drawing.Point(520, 216)
        Me._txtBlockSpan_9.MaxLength = 0
        Me._txtBlockSpan_9.Multiline = True
        Me._txtBlockSpan_9.Name = "_txtBlockSpan_9"
        Me._txtBlockSpan_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtBlockSpan_9.Size = New System.Drawing.Size(65, 19)
        Me._txtBlockSpan_9.TabIndex = 21
        Me._txtBlockSpan_9.Text = "Text1"
        Me._txtBlockSpan_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtBlockSpan_9, "Change the values in these boxes to represent new spans with props moved.")
        '
        '_txtBlockSpan_8
        '
        Me._txtBlockSpan_8.AcceptsReturn = True
        Me._txtBlockSpan_8.BackColor = System.Drawing.SystemColors.Window
        Me._txtBlockSpan_8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtBlockSpan_8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtBlockSpan_8.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtBlockSpan_8.Location = New System.Drawing.Point(456, 216)
        Me._txtBlockSpan_8.MaxLength = 0
        Me._txtBlockSpan_8.Multiline = True
        Me._txtBlockSpan_8.Name = "_txtBlockSpan_8"
        Me._txtBlockSpan_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtBlockSpan_8.Size = New System.Drawing.Size(65, 19)
        Me._txtBlockSpan_8.TabIndex = 20
        Me._txtBlockSpan_8.Text = "Text1"
        Me._txtBlockSpan_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtBlockSpan_8, "Change the values in these boxes to represent new spans with props moved.")
        '
        '_txtBlockSpan_7
        '
        Me._txtBlockSpan_7.AcceptsReturn = True
        Me._txtBlockSpan_7.BackColor = System.Drawing.SystemColors.Window
        Me._txtBlockSpan_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtBlockSpan_7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtBlockSpan_7.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtBlockSpan_7.Location = New System.Drawing.Point(392, 216)
        Me._txtBlockSpan_7.MaxLength = 0
        Me._txtBlockSpan_7.Multiline = True
        Me._txtBlockSpan_7.Name = "_txtBlockSpan_7"
        Me._txtBlockSpan_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtBlockSpan_7.Size = New System.Drawing.Size(65, 19)
        Me._txtBlockSpan_7.TabIndex = 19
        Me._txtBlockSpan_7.Text = "Text1"
        Me._txtBlockSpan_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtBlockSpan_7, "Change the values in these boxes to represent new spans with props moved.")
        '
        '_txtBlockSpan_6
        '
        Me._txtBlockSpan_6.AcceptsReturn = True
        Me._txtBlockSpan_6.BackColor = System.Drawing.SystemColors.Window
        Me._txtBlockSpan_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtBlockSpan_6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtBlockSpan_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtBlockSpan_6.Location = New System.Drawing.Point(328, 216)
        Me._txtBlockSpan_6.MaxLength = 0
        Me._txtBlockSpan_6.Multiline = True
        Me._txtBlockSpan_6.Name = "_txtBlockSpan_6"
        Me._txtBlockSpan_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtBlockSpan_6.Size = New System.Drawing.Size(65, 19)
        Me._txtBlockSpan_6.TabIndex = 18
        Me._txtBlockSpan_6.Text = "Text1"
        Me._txtBlockSpan_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtBlockSpan_6, "Change the values in these boxes to represent new spans with props moved.")
        '
        '_txtBlockSpan_5
        '
        Me._txtBlockSpan_5.AcceptsReturn = True
        Me._txtBlockSpan_5.BackColor = System.Drawing.SystemColors.Window
        Me._txtBlockSpan_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtBlockSpan_5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtBlockSpan_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtBlockSpan_5.Location = New System.Drawing.Point(264, 216)
        Me._txtBlockSpan_5.MaxLength = 0
        Me._txtBlockSpan_5.Multiline = True
        Me._txtBlockSpan_5.Name = "_txtBlockSpan_5"
        Me._txtBlockSpan_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtBlockSpan_5.Size = New System.Drawing.Size(65, 19)
        Me._txtBlockSpan_5.TabIndex = 17
        Me._txtBlockSpan_5.Text = "Text1"
        Me._txtBlockSpan_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtBlockSpan_5, "Change the values in these boxes to represent new spans with props moved.")
        '
        '_txtBlockSpan_4
        '
        Me._txtBlockSpan_4.AcceptsReturn = True
        Me._txtBlockSpan_4.BackColor = System.Drawing.SystemColors.Window
        Me._txtBlockSpan_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtBlockSpan_4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtBlockSpan_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtBlockSpan_4.Location = New System.Drawing.Point(200, 216)
        Me._txtBlockSpan_4.MaxLength = 0
        Me._txtBlockSpan_4.Multiline = True
        Me._txtBlockSpan_4.Name = "_txtBlockSpan_4"
        Me._txtBlockSpan_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtBlockSpan_4.Size = New System.Drawing.Size(65, 19)
        Me._txtBlockSpan_4.TabIndex = 16
        Me._txtBlockSpan_4.Text = "Text1"
        Me._txtBlockSpan_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtBlockSpan_4, "Change the values in these boxes to represent new spans with props moved.")
        '
        '_txtBlockSpan_3
        '
        Me._txtBlockSpan_3.AcceptsReturn = True
        Me._txtBlockSpan_3.BackColor = System.Drawing.SystemColors.Window
        Me._txtBlockSpan_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtBlockSpan_3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtBlockSpan_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtBlockSpan_3.Location = New System.Drawing.Point(136, 216)
        Me._txtBlockSpan_3.MaxLength = 0
        Me._txtBlockSpan_3.Multiline = True
        Me._txtBlockSpan_3.Name = "_txtBlockSpan_3"
        Me._txtBlockSpan_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtBlockSpan_3.Size = New System.Drawing.Size(65, 19)
        Me._txtBlockSpan_3.TabIndex = 15
        Me._txtBlockSpan_3.Text = "Text1"
        Me._txtBlockSpan_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtBlockSpan_3, "Change the values in these boxes to represent new spans with props moved.")
        '
        '_txtBlockSpan_2
        '
        Me._txtBlockSpan_2.AcceptsReturn = True
        Me._txtBlockSpan_2.BackColor = System.Drawing.SystemColors.Window
        Me._txtBlockSpan_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtBlockSpan_2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtBlockSpan_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtBlockSpan_2.Location = New System.Drawing.Point(72, 216)
        Me._txtBlockSpan_2.MaxLength = 0
        Me._txtBlockSpan_2.Multiline = True
        Me._txtBlockSpan_2.Name = "_txtBlockSpan_2"
        Me._txtBlockSpan_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtBlockSpan_2.Size = New System.Drawing.Size(65, 19)
        Me._txtBlockSpan_2.TabIndex = 14
        Me._txtBlockSpan_2.Text = "Text1"
        Me._txtBlockSpan_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtBlockSpan_2, "Change the values in these boxes to represent new spans with props moved.")
        '
        '_txtBlockSpan_1
        '
        Me._txtBlockSpan_1.AcceptsReturn = True
        Me._txtBlockSpan_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtBlockSpan_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtBlockSpan_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtBlockSpan_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtBlockSpan_1.Location = New System.Drawing.Point(8, 216)
        Me._txtBlockSpan_1.MaxLength = 0
        Me._txtBlockSpan_1.Multiline = True
        Me._txtBlockSpan_1.Name = "_txtBlockSpan_1"
        Me._txtBlockSpan_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtBlockSpan_1.Size = New System.Drawing.Size(65, 19)
        Me._txtBlockSpan_1.TabIndex = 13
        Me._txtBlockSpan_1.Text = "Text1"
        Me._txtBlockSpan_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me._txtBlockSpan_1, "Change the values in these boxes to represent new spans with props moved.")
        '
        '_lblBlockSpan_10
        '
        Me._lblBlockSpan_10.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._lblBlockSpan_10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblBlockSpan_10.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblBlockSpan_10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblBlockSpan_10.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblBlockSpan_10.Location = New System.Drawing.Point(583, 160)
        Me._lblBlockSpan_10.Name = "_lblBlockSpan_10"
        Me._lblBlockSpan_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblBlockSpan_10.Size = New System.Drawing.Size(65, 19)
        Me._lblBlockSpan_10.TabIndex = 23
        Me._lblBlockSpan_10.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._lblBlockSpan_10, "The spans in these boxes are the values used for the last analysis.")
        '
        '_lblBlockSpan_9
        '
        Me._lblBlockSpan_9.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._lblBlockSpan_9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblBlockSpan_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblBlockSpan_9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblBlockSpan_9.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblBlockSpan_9.Location = New System.Drawing.Point(519, 160)
        Me._lblBlockSpan_9.Name = "_lblBlockSpan_9"
        Me._lblBlockSpan_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblBlockSpan_9.Size = New System.Drawing.Size(65, 19)
        Me._lblBlockSpan_9.TabIndex = 11
        Me._lblBlockSpan_9.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._lblBlockSpan_9, "The spans in these boxes are the values used for the last analysis.")
        '
        '_lblBlockSpan_8
        '
        Me._lblBlockSpan_8.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._lblBlockSpan_8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblBlockSpan_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblBlockSpan_8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblBlockSpan_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblBlockSpan_8.Location = New System.Drawing.Point(455, 160)
        Me._lblBlockSpan_8.Name = "_lblBlockSpan_8"
        Me._lblBlockSpan_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblBlockSpan_8.Size = New System.Drawing.Size(65, 19)
        Me._lblBlockSpan_8.TabIndex = 10
        Me._lblBlockSpan_8.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._lblBlockSpan_8, "The spans in these boxes are the values used for the last analysis.")
        '
        '_lblBlockSpan_7
        '
        Me._lblBlockSpan_7.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._lblBlockSpan_7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblBlockSpan_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblBlockSpan_7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblBlockSpan_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblBlockSpan_7.Location = New System.Drawing.Point(392, 160)
        Me._lblBlockSpan_7.Name = "_lblBlockSpan_7"
        Me._lblBlockSpan_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblBlockSpan_7.Size = New System.Drawing.Size(65, 19)
        Me._lblBlockSpan_7.TabIndex = 9
        Me._lblBlockSpan_7.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._lblBlockSpan_7, "The spans in these boxes are the values used for the last analysis.")
        '
        '_lblBlockSpan_6
        '
        Me._lblBlockSpan_6.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._lblBlockSpan_6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblBlockSpan_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblBlockSpan_6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblBlockSpan_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblBlockSpan_6.Location = New System.Drawing.Point(328, 160)
        Me._lblBlockSpan_6.Name = "_lblBlockSpan_6"
        Me._lblBlockSpan_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblBlockSpan_6.Size = New System.Drawing.Size(65, 19)
        Me._lblBlockSpan_6.TabIndex = 8
        Me._lblBlockSpan_6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._lblBlockSpan_6, "The spans in these boxes are the values used for the last analysis.")
        '
        '_lblBlockSpan_5
        '
        Me._lblBlockSpan_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._lblBlockSpan_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblBlockSpan_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblBlockSpan_5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblBlockSpan_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblBlockSpan_5.Location = New System.Drawing.Point(264, 160)
        Me._lblBlockSpan_5.Name = "_lblBlockSpan_5"
        Me._lblBlockSpan_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblBlockSpan_5.Size = New System.Drawing.Size(65, 19)
        Me._lblBlockSpan_5.TabIndex = 7
        Me._lblBlockSpan_5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._lblBlockSpan_5, "The spans in these boxes are the values used for the last analysis.")
        '
        '_lblBlockSpan_4
        '
        Me._lblBlockSpan_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._lblBlockSpan_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblBlockSpan_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblBlockSpan_4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblBlockSpan_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblBlockSpan_4.Location = New System.Drawing.Point(200, 160)
        Me._lblBlockSpan_4.Name = "_lblBlockSpan_4"
        Me._lblBlockSpan_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblBlockSpan_4.Size = New System.Drawing.Size(65, 19)
        Me._lblBlockSpan_4.TabIndex = 6
        Me._lblBlockSpan_4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._lblBlockSpan_4, "The spans in these boxes are the values used for the last analysis.")
        '
        '_lblBlockSpan_3
        '
        Me._lblBlockSpan_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._lblBlockSpan_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblBlockSpan_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblBlockSpan_3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblBlockSpan_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblBlockSpan_3.Location = New System.Drawing.Point(136, 160)
        Me._lblBlockSpan_3.Name = "_lblBlockSpan_3"
        Me._lblBlockSpan_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblBlockSpan_3.Size = New System.Drawing.Size(65, 19)
        Me._lblBlockSpan_3.TabIndex = 5
        Me._lblBlockSpan_3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._lblBlockSpan_3, "The spans in these boxes are the values used for the last analysis.")
        '
        '_lblBlockSpan_2
        '
        Me._lblBlockSpan_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._lblBlockSpan_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblBlockSpan_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblBlockSpan_2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblBlockSpan_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblBlockSpan_2.Location = New System.Drawing.Point(72, 160)
        Me._lblBlockSpan_2.Name = "_lblBlockSpan_2"
        Me._lblBlockSpan_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblBlockSpan_2.Size = New System.Drawing.Size(65, 19)
        Me._lblBlockSpan_2.TabIndex = 4
        Me._lblBlockSpan_2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._lblBlockSpan_2, "The spans in these boxes are the values used for the last analysis.")
        '
        '_lblBlockSpan_1
        '
        Me._lblBlockSpan_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._lblBlockSpan_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblBlockSpan_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblBlockSpan_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblBlockSpan_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblBlockSpan_1.Location = New System.Drawing.Point(8, 160)
        Me._lblBlockSpan_1.Name = "_lblBlockSpan_1"
        Me._lblBlockSpan_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblBlockSpan_1.Size = New System.Drawing.Size(65, 19)
        Me._lblBlockSpan_1.TabIndex = 3
        Me._lblBlockSpan_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me._lblBlockSpan_1, "The spans in these boxes are the values used for the last analysis.")
        '
        'PrevBlock
        '
        Me.PrevBlock.Location = New System.Drawing.Point(10, 287)
        Me.PrevBlock.Name = "PrevBlock"
        Me.PrevBlock.Size = New System.Drawing.Size(153, 22)
        Me.PrevBlock.TabIndex = 42
        Me.PrevBlock.Text = "< Previous Block of Spans"
        Me.ToolTip1.SetToolTip(Me.PrevBlock, "Click to go to previous block of spans")
        Me.PrevBlock.UseVisualStyleBackColor = True
        '
        'NextBlock
        '
        Me.NextBlock.Location = New System.Drawing.Point(169, 287)
        Me.NextBlock.Name = "NextBlock"
        Me.NextBlock.Size = New System.Drawing.Size(129, 22)
        Me.NextBlock.TabIndex = 43
        Me.NextBlock.Text = "Next Block of Spans >"
        Me.ToolTip1.SetToolTip(Me.NextBlock, "Click to go to next block of spans")
        Me.NextBlock.UseVisualStyleBackColor = True
        '
        'AddPropFrame
        '
        Me.AddPropFrame.Location = New System.Drawing.Point(321, 287)
        Me.AddPropFrame.Name = "AddPropFrame"
        Me.AddPropFrame.Size = New System.Drawing.Size(107, 22)
        Me.AddPropFrame.TabIndex = 44
        Me.AddPropFrame.Text = "Add Prop/Frame"
        Me.ToolTip1.SetToolTip(Me.AddPropFrame, "Click to add a prop or frame, depending on which option was chosen.")
        Me.AddPropFrame.UseVisualStyleBackColor = True
        '
        'CancelChanges
        '
        Me.CancelChanges.Location = New System.Drawing.Point(452, 287)
        Me.CancelChanges.Name = "CancelChanges"
        Me.CancelChanges.Size = New System.Drawing.Size(210, 22)
        Me.CancelChanges.TabIndex = 45
        Me.CancelChanges.Text = "Cancel Changes and Return to Analysis"
        Me.ToolTip1.SetToolTip(Me.CancelChanges, "Click to cancel all changes made and return to analysis position when this screen" & _
        " was opened.")
        Me.CancelChanges.UseVisualStyleBackColor = True
        '
        'cmdReAnalyse
        '
        Me.cmdReAnalyse.Location = New System.Drawing.Point(668, 287)
        Me.cmdReAnalyse.Name = "cmdReAnalyse"
        Me.cmdReAnalyse.Size = New System.Drawing.Size(83, 22)
        Me.cmdReAnalyse.TabIndex = 46
        Me.cmdReAnalyse.Text = "Re-analyse"
        Me.ToolTip1.SetToolTip(Me.cmdReAnalyse, "Click to perform formwork design based on new prop or frame positions.")
        Me.cmdReAnalyse.UseVisualStyleBackColor = True
        '
        'PicSpans
        '
        Me.PicSpans.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PicSpans.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PicSpans.Controls.Add(Me._picProp_11)
        Me.PicSpans.Controls.Add(Me._picProp_10)
        Me.PicSpans.Controls.Add(Me._picProp_9)
        Me.PicSpans.Controls.Add(Me._picProp_8)
        Me.PicSpans.Controls.Add(Me._picProp_7)
        Me.PicSpans.Controls.Add(Me._picProp_6)
        Me.PicSpans.Controls.Add(Me._picProp_5)
        Me.PicSpans.Controls.Add(Me._picProp_4)
        Me.PicSpans.Controls.Add(Me._picProp_3)
        Me.PicSpans.Controls.Add(Me._picProp_2)
        Me.PicSpans.Controls.Add(Me._picProp_1)
        Me.PicSpans.Controls.Add(Me._txtBlockSpan_10)
        Me.PicSpans.Controls.Add(Me._txtBlockSpan_9)
        Me.PicSpans.Controls.Add(Me._txtBlockSpan_8)
        Me.PicSpans.Controls.Add(Me._txtBlockSpan_7)
        Me.PicSpans.Controls.Add(Me._txtBlockSpan_6)
        Me.PicSpans.Controls.Add(Me._txtBlockSpan_5)
        Me.PicSpans.Controls.Add(Me._txtBlockSpan_4)
        Me.PicSpans.Controls.Add(Me._txtBlockSpan_3)
        Me.PicSpans.Controls.Add(Me._txtBlockSpan_2)
        Me.PicSpans.Controls.Add(Me._txtBlockSpan_1)
        Me.PicSpans.Controls.Add(Me._lblBlockSpan_10)
        Me.PicSpans.Controls.Add(Me.lblNewSpans)
        Me.PicSpans.Controls.Add(Me._lblBlockSpan_9)
        Me.PicSpans.Controls.Add(Me._lblBlockSpan_8)
        Me.PicSpans.Controls.Add(Me._lblBlockSpan_7)
        Me.PicSpans.Controls.Add(Me._lblBlockSpan_6)
        Me.PicSpans.Controls.Add(Me._lblBlockSpan_5)
        Me.PicSpans.Controls.Add(Me._lblBlockSpan_4)
        Me.PicSpans.Controls.Add(Me._lblBlockSpan_3)
        Me.PicSpans.Controls.Add(Me._lblBlockSpan_2)
        Me.PicSpans.Controls.Add(Me._lblBlockSpan_1)
        Me.PicSpans.Controls.Add(Me.lblOldSpans)
        Me.PicSpans.Cursor = System.Windows.Forms.Cursors.Default
        Me.PicSpans.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PicSpans.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PicSpans.Location = New System.Drawing.Point(0, 23)
        Me.PicSpans.Name = "PicSpans"
        Me.PicSpans.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PicSpans.Size = New System.Drawing.Size(764, 249)
        Me.PicSpans.TabIndex = 1
        Me.PicSpans.TabStop = False
        '
        'lblNewSpans
        '
        Me.lblNewSpans.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblNewSpans.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNewSpans.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNewSpans.Location = New System.Drawing.Point(8, 192)
        Me.lblNewSpans.Name = "lblNewSpans"
        Me.lblNewSpans.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNewSpans.Size = New System.Drawing.Size(153, 19)
        Me.lblNewSpans.TabIndex = 12
        Me.lblNewSpans.Text = "New Spans (mm)"
        '
        'lblOldSpans
        '
        Me.lblOldSpans.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblOldSpans.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblOldSpans.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOldSpans.Location = New System.Drawing.Point(8, 136)
        Me.lblOldSpans.Name = "lblOldSpans"
        Me.lblOldSpans.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblOldSpans.Size = New System.Drawing.Size(153, 19)
        Me.lblOldSpans.TabIndex = 2
        Me.lblOldSpans.Text = "Current Spans (mm)"
        '
        'PicPropDelete
        '
        Me.PicPropDelete.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeleteToolStripMenuItem})
        Me.PicPropDelete.Name = "PicPropDelete"
        Me.PicPropDelete.Size = New System.Drawing.Size(108, 26)
        '
        'DeleteToolStripMenuItem
        '
        Me.DeleteToolStripMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteToolStripMenuItem.Size = New System.Drawing.Size(107, 22)
        Me.DeleteToolStripMenuItem.Text = "Delete"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Help})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(763, 25)
        Me.ToolStrip1.TabIndex = 40
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'Help
        '
        Me.Help.Image = My.Resources.Resources.Questionmark
        Me.Help.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Help.Name = "Help"
        Me.Help.Size = New System.Drawing.Size(52, 22)
        Me.Help.Text = "Help"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(-300, 47)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(37, 23)
        Me.Button1.TabIndex = 41
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'ChangePropPos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(763, 321)
        Me.Controls.Add(Me.cmdReAnalyse)
        Me.Controls.Add(Me.CancelChanges)
        Me.Controls.Add(Me.AddPropFrame)
        Me.Controls.Add(Me.NextBlock)
        Me.Controls.Add(Me.PrevBlock)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.PicSpans)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(24, 159)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ChangePropPos"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Changing Prop Positions"
        CType(Me._picProp_11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._picProp_10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._picProp_9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._picProp_8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._picProp_7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._picProp_6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._picProp_5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._picProp_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._picProp_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._picProp_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._picProp_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicSpans, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PicSpans.ResumeLayout(False)
        Me.PicSpans.PerformLayout()
        Me.PicPropDelete.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
