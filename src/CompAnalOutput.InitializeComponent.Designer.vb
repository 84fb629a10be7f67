Partial Class CompAnalOutput
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CompAnalOutput))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.BacktoSpans = New System.Windows.Forms.Button()
        Me.ChangePropPos = New System.Windows.Forms.Button()
        Me.BacktoComp = New System.Windows.Forms.Button()
        Me.CompDesignButton = New System.Windows.Forms.Button()
        Me.TabResults = New System.Windows.Forms.Button()
        Me.BacktoAnalysis = New System.Windows.Forms.Button()
        Me.ZoomOne = New System.Windows.Forms.Button()
        Me.ZoomAll = New System.Windows.Forms.Button()
        Me.cmdCapture = New System.Windows.Forms.Button()
        Me.cmdPrintForm = New System.Windows.Forms.Button()
        Me.txtWait = New System.Windows.Forms.TextBox()
        Me.lblProject = New System.Windows.Forms.Label()
        Me.lblProjectName = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.toolPrint = New System.Windows.Forms.ToolStripDropDownButton()
        Me.toolCurrentForm = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolSummaryMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolSummaryInput = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolSummaryNoInput = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolAudit = New System.Windows.Forms.ToolStripMenuItem()
        Me.Help = New System.Windows.Forms.ToolStripButton()
        Me.panelCover = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblPermSupport = New System.Windows.Forms.Label()
        Me.lblProp = New System.Windows.Forms.Label()
        Me.lblNegMom = New System.Windows.Forms.Label()
        Me.lblPosMom = New System.Windows.Forms.Label()
        Me.lbl3kPa = New System.Windows.Forms.Label()
        Me.lblLoads = New System.Windows.Forms.Label()
        Me.lblReactions = New System.Windows.Forms.Label()
        Me.lblDeflectedShape = New System.Windows.Forms.Label()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.LineBending = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineDefShape = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineReaction = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LinePermSup1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LinePermSup3 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LinePermSup2 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LinePermSup4 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineProp2 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineProp1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.lineUDL = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.lineNegMom = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LinePosMom = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.Line3kPa = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.labelFormworkMode = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.lblCurrentSpan = New System.Windows.Forms.Label()
        Me.Picture1 = New System.Windows.Forms.PictureBox()
        Me.PictLogo = New System.Windows.Forms.PictureBox()
        Me.picStageI = New System.Windows.Forms.PictureBox()
        Me.picDeflection = New System.Windows.Forms.PictureBox()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.StatusLabelAnalOut = New System.Windows.Forms.ToolStripStatusLabel()
        Me.LblDesignResult = New System.Windows.Forms.Label()
        Me.lblReport = New System.Windows.Forms.Label()
        Me.lblDesOKOther = New System.Windows.Forms.Label()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.ToolStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picStageI, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDeflection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'BacktoSpans
        '
        Me.BacktoSpans.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.BacktoSpans.Location = New System.Drawing.Point(3, 607)
        Me.BacktoSpans.Name = "BacktoSpans"
        Me.BacktoSpans.Size = New System.Drawing.Size(126, 22)
        Me.BacktoSpans.TabIndex = 427
        Me.BacktoSpans.Text = "<< Span Input "
        Me.ToolTip1.SetToolTip(Me.BacktoSpans, "Click to go back to span input page")
        Me.BacktoSpans.UseVisualStyleBackColor = False
        '
        'ChangePropPos
        '
        Me.ChangePropPos.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ChangePropPos.Location = New System.Drawing.Point(681, 607)
        Me.ChangePropPos.Name = "ChangePropPos"
        Me.ChangePropPos.Size = New System.Drawing.Size(126, 22)
        Me.ChangePropPos.TabIndex = 428
        Me.ChangePropPos.Text = "Change Prop Position "
        Me.ToolTip1.SetToolTip(Me.ChangePropPos, "Click to change, insert and delete props")
        Me.ChangePropPos.UseVisualStyleBackColor = False
        '
        'BacktoComp
        '
        Me.BacktoComp.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.BacktoComp.Location = New System.Drawing.Point(141, 607)
        Me.BacktoComp.Name = "BacktoComp"
        Me.BacktoComp.Size = New System.Drawing.Size(126, 22)
        Me.BacktoComp.TabIndex = 432
        Me.BacktoComp.Text = "<<Composite Input "
        Me.ToolTip1.SetToolTip(Me.BacktoComp, "Click to go back to composite input page")
        Me.BacktoComp.UseVisualStyleBackColor = False
        '
        'CompDesignButton
        '
        Me.CompDesignButton.BackColor = System.Drawing.Color.Cornsilk
        Me.CompDesignButton.Location = New System.Drawing.Point(669, 607)
        Me.CompDesignButton.Name = "CompDesignButton"
        Me.CompDesignButton.Size = New System.Drawing.Size(138, 22)
        Me.CompDesignButton.TabIndex = 433
        Me.CompDesignButton.Text = "Composite design >>"
        Me.ToolTip1.SetToolTip(Me.CompDesignButton, "Click to view graphical results of composite design")
        Me.CompDesignButton.UseVisualStyleBackColor = False
        '
        'TabResults
        '
        Me.TabResults.BackColor = System.Drawing.Color.Cornsilk
        Me.TabResults.Location = New System.Drawing.Point(681, 607)
        Me.TabResults.Name = "TabResults"
        Me.TabResults.Size = New System.Drawing.Size(126, 22)
        Me.TabResults.TabIndex = 434
        Me.TabResults.Text = "Tabulated results >>"
        Me.ToolTip1.SetToolTip(Me.TabResults, "Click to see results in tabulated form")
        Me.TabResults.UseVisualStyleBackColor = False
        '
        'BacktoAnalysis
        '
        Me.BacktoAnalysis.BackColor = System.Drawing.Color.Gainsboro
        Me.BacktoAnalysis.Location = New System.Drawing.Point(273, 607)
        Me.BacktoAnalysis.Name = "BacktoAnalysis"
        Me.BacktoAnalysis.Size = New System.Drawing.Size(143, 22)
        Me.BacktoAnalysis.TabIndex = 435
        Me.BacktoAnalysis.Text = "<<Back to analysis results"
        Me.ToolTip1.SetToolTip(Me.BacktoAnalysis, "Click to return to results of analysis")
        Me.BacktoAnalysis.UseVisualStyleBackColor = False
        '
        'ZoomOne
        '
        Me.ZoomOne.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ZoomOne.Location = New System.Drawing.Point(422, 607)
        Me.ZoomOne.Name = "ZoomOne"
        Me.ZoomOne.Size = New System.Drawing.Size(126, 22)
        Me.ZoomOne.TabIndex = 436
        Me.ZoomOne.Text = "Zoom on one span "
        Me.ToolTip1.SetToolTip(Me.ZoomOne, "Click to see results of one span only")
        Me.ZoomOne.UseVisualStyleBackColor = False
        '
        'ZoomAll
        '
        Me.ZoomAll.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ZoomAll.Location = New System.Drawing.Point(422, 607)
        Me.ZoomAll.Name = "ZoomAll"
        Me.ZoomAll.Size = New System.Drawing.Size(126, 22)
        Me.ZoomAll.TabIndex = 437
        Me.ZoomAll.Text = "Show all spans "
        Me.ToolTip1.SetToolTip(Me.ZoomAll, "Click to see results of all spans")
        Me.ZoomAll.UseVisualStyleBackColor = False
        '
        'cmdCapture
        '
        Me.cmdCapture.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCapture.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCapture.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCapture.Location = New System.Drawing.Point(358, 37)
        Me.cmdCapture.Name = "cmdCapture"
        Me.cmdCapture.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCapture.Size = New System.Drawing.Size(52, 22)
        Me.cmdCapture.TabIndex = 31
        Me.cmdCapture.Text = "Capture"
        Me.cmdCapture.UseVisualStyleBackColor = False
        Me.cmdCapture.Visible = False
        '
        'cmdPrintForm
        '
        Me.cmdPrintForm.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPrintForm.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPrintForm.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPrintForm.Location = New System.Drawing.Point(344, 36)
        Me.cmdPrintForm.Name = "cmdPrintForm"
        Me.cmdPrintForm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPrintForm.Size = New System.Drawing.Size(61, 22)
        Me.cmdPrintForm.TabIndex = 30
        Me.cmdPrintForm.Text = "PrintForm"
        Me.cmdPrintForm.UseVisualStyleBackColor = False
        Me.cmdPrintForm.Visible = False
        '
        'txtWait
        '
        Me.txtWait.AcceptsReturn = True
        Me.txtWait.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtWait.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtWait.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWait.ForeColor = System.Drawing.Color.White
        Me.txtWait.Location = New System.Drawing.Point(840, -50)
        Me.txtWait.MaxLength = 0
        Me.txtWait.Multiline = True
        Me.txtWait.Name = "txtWait"
        Me.txtWait.ReadOnly = True
        Me.txtWait.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtWait.Size = New System.Drawing.Size(44, 35)
        Me.txtWait.TabIndex = 26
        Me.txtWait.Text = "Please wait while slab design is completed." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.txtWait.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtWait.Visible = False
        '
        'lblProject
        '
        Me.lblProject.BackColor = System.Drawing.Color.Gainsboro
        Me.lblProject.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblProject.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblProject.ForeColor = System.Drawing.Color.Black
        Me.lblProject.Location = New System.Drawing.Point(9, 29)
        Me.lblProject.Name = "lblProject"
        Me.lblProject.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblProject.Size = New System.Drawing.Size(89, 17)
        Me.lblProject.TabIndex = 15
        Me.lblProject.Text = "Project Name"
        Me.lblProject.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblProjectName
        '
        Me.lblProjectName.BackColor = System.Drawing.Color.Gainsboro
        Me.lblProjectName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblProjectName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblProjectName.ForeColor = System.Drawing.Color.Black
        Me.lblProjectName.Location = New System.Drawing.Point(101, 29)
        Me.lblProjectName.Name = "lblProjectName"
        Me.lblProjectName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblProjectName.Size = New System.Drawing.Size(204, 17)
        Me.lblProjectName.TabIndex = 14
        Me.lblProjectName.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.toolPrint, Me.Help})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(815, 25)
        Me.ToolStrip1.TabIndex = 44
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'toolPrint
        '
        Me.toolPrint.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.toolCurrentForm, Me.ToolSummaryMenu, Me.toolAudit})
        Me.toolPrint.Image = My.Resources.Resources.print
        Me.toolPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.toolPrint.Name = "toolPrint"
        Me.toolPrint.Size = New System.Drawing.Size(61, 22)
        Me.toolPrint.Text = "Print"
        '
        'toolCurrentForm
        '
        Me.toolCurrentForm.Name = "toolCurrentForm"
        Me.toolCurrentForm.Size = New System.Drawing.Size(164, 22)
        Me.toolCurrentForm.Text = "Current Form"
        '
        'ToolSummaryMenu
        '
        Me.ToolSummaryMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolSummaryInput, Me.ToolSummaryNoInput})
        Me.ToolSummaryMenu.Name = "ToolSummaryMenu"
        Me.ToolSummaryMenu.Size = New System.Drawing.Size(164, 22)
        Me.ToolSummaryMenu.Text = "Results summary"
        Me.ToolSummaryMenu.Visible = False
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
        'toolAudit
        '
        Me.toolAudit.Name = "toolAudit"
        Me.toolAudit.Size = New System.Drawing.Size(164, 22)
        Me.toolAudit.Text = "Audit Trail"
        '
        'Help
        '
        Me.Help.Image = My.Resources.Resources.Questionmark
        Me.Help.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Help.Name = "Help"
        Me.Help.Size = New System.Drawing.Size(52, 22)
        Me.Help.Text = "Help"
        '
        'panelCover
        '
        Me.panelCover.BackColor = System.Drawing.Color.Silver
        Me.panelCover.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.panelCover.Enabled = False
        Me.panelCover.Location = New System.Drawing.Point(-1, 27)
        Me.panelCover.Multiline = True
        Me.panelCover.Name = "panelCover"
        Me.panelCover.Size = New System.Drawing.Size(100, 3)
        Me.panelCover.TabIndex = 417
        Me.panelCover.Visible = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.lblPermSupport)
        Me.Panel1.Controls.Add(Me.lblProp)
        Me.Panel1.Controls.Add(Me.lblNegMom)
        Me.Panel1.Controls.Add(Me.lblPosMom)
        Me.Panel1.Controls.Add(Me.lbl3kPa)
        Me.Panel1.Controls.Add(Me.lblLoads)
        Me.Panel1.Controls.Add(Me.lblReactions)
        Me.Panel1.Controls.Add(Me.lblDeflectedShape)
        Me.Panel1.Controls.Add(Me.ShapeContainer1)
        Me.Panel1.Location = New System.Drawing.Point(688, 66)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(120, 531)
        Me.Panel1.TabIndex = 419
        '
        'lblPermSupport
        '
        Me.lblPermSupport.BackColor = System.Drawing.Color.Transparent
        Me.lblPermSupport.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPermSupport.ForeColor = System.Drawing.Color.Black
        Me.lblPermSupport.Location = New System.Drawing.Point(10, 152)
        Me.lblPermSupport.Name = "lblPermSupport"
        Me.lblPermSupport.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPermSupport.Size = New System.Drawing.Size(100, 30)
        Me.lblPermSupport.TabIndex = 29
        Me.lblPermSupport.Text = "Permanent Support"
        Me.lblPermSupport.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblProp
        '
        Me.lblProp.BackColor = System.Drawing.Color.Transparent
        Me.lblProp.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblProp.ForeColor = System.Drawing.Color.Black
        Me.lblProp.Location = New System.Drawing.Point(10, 228)
        Me.lblProp.Name = "lblProp"
        Me.lblProp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblProp.Size = New System.Drawing.Size(100, 39)
        Me.lblProp.TabIndex = 28
        Me.lblProp.Text = "Temporary Prop/Frame"
        Me.lblProp.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblNegMom
        '
        Me.lblNegMom.BackColor = System.Drawing.Color.Transparent
        Me.lblNegMom.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNegMom.ForeColor = System.Drawing.Color.Black
        Me.lblNegMom.Location = New System.Drawing.Point(10, 345)
        Me.lblNegMom.Name = "lblNegMom"
        Me.lblNegMom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNegMom.Size = New System.Drawing.Size(100, 39)
        Me.lblNegMom.TabIndex = 27
        Me.lblNegMom.Text = "Max Negative Moments"
        Me.lblNegMom.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblPosMom
        '
        Me.lblPosMom.BackColor = System.Drawing.Color.Transparent
        Me.lblPosMom.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPosMom.ForeColor = System.Drawing.Color.Black
        Me.lblPosMom.Location = New System.Drawing.Point(10, 404)
        Me.lblPosMom.Name = "lblPosMom"
        Me.lblPosMom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPosMom.Size = New System.Drawing.Size(100, 34)
        Me.lblPosMom.TabIndex = 26
        Me.lblPosMom.Text = "Max Positive Moments"
        Me.lblPosMom.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lbl3kPa
        '
        Me.lbl3kPa.BackColor = System.Drawing.Color.Transparent
        Me.lbl3kPa.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl3kPa.ForeColor = System.Drawing.Color.Black
        Me.lbl3kPa.Location = New System.Drawing.Point(10, 464)
        Me.lbl3kPa.Name = "lbl3kPa"
        Me.lbl3kPa.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl3kPa.Size = New System.Drawing.Size(100, 57)
        Me.lbl3kPa.TabIndex = 25
        Me.lbl3kPa.Text = "3kPa Load"
        Me.lbl3kPa.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblLoads
        '
        Me.lblLoads.BackColor = System.Drawing.Color.Transparent
        Me.lblLoads.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLoads.ForeColor = System.Drawing.Color.Black
        Me.lblLoads.Location = New System.Drawing.Point(10, 286)
        Me.lblLoads.Name = "lblLoads"
        Me.lblLoads.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLoads.Size = New System.Drawing.Size(100, 35)
        Me.lblLoads.TabIndex = 24
        Me.lblLoads.Text = "Max Limit State Loads"
        Me.lblLoads.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblReactions
        '
        Me.lblReactions.BackColor = System.Drawing.Color.Transparent
        Me.lblReactions.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblReactions.ForeColor = System.Drawing.Color.Black
        Me.lblReactions.Location = New System.Drawing.Point(10, 78)
        Me.lblReactions.Name = "lblReactions"
        Me.lblReactions.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblReactions.Size = New System.Drawing.Size(100, 28)
        Me.lblReactions.TabIndex = 23
        Me.lblReactions.Text = "Support Reactions"
        Me.lblReactions.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblDeflectedShape
        '
        Me.lblDeflectedShape.BackColor = System.Drawing.Color.Transparent
        Me.lblDeflectedShape.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDeflectedShape.ForeColor = System.Drawing.Color.Black
        Me.lblDeflectedShape.Location = New System.Drawing.Point(10, 26)
        Me.lblDeflectedShape.Name = "lblDeflectedShape"
        Me.lblDeflectedShape.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDeflectedShape.Size = New System.Drawing.Size(100, 32)
        Me.lblDeflectedShape.TabIndex = 22
        Me.lblDeflectedShape.Text = "Deflected shape"
        Me.lblDeflectedShape.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineBending, Me.LineDefShape, Me.LineReaction, Me.LinePermSup1, Me.LinePermSup3, Me.LinePermSup2, Me.LinePermSup4, Me.LineProp2, Me.LineProp1, Me.lineUDL, Me.lineNegMom, Me.LinePosMom, Me.Line3kPa})
        Me.ShapeContainer1.Size = New System.Drawing.Size(120, 531)
        Me.ShapeContainer1.TabIndex = 0
        Me.ShapeContainer1.TabStop = False
        '
        'LineBending
        '
        Me.LineBending.BorderColor = System.Drawing.Color.Red
        Me.LineBending.BorderWidth = 2
        Me.LineBending.Name = "LineBending"
        Me.LineBending.Visible = False
        Me.LineBending.X1 = 30
        Me.LineBending.X2 = 90
        Me.LineBending.Y1 = 217
        Me.LineBending.Y2 = 217
        '
        'LineDefShape
        '
        Me.LineDefShape.BorderWidth = 2
        Me.LineDefShape.Name = "LineDefShape"
        Me.LineDefShape.X1 = 30
        Me.LineDefShape.X2 = 90
        Me.LineDefShape.Y1 = 16
        Me.LineDefShape.Y2 = 16
        '
        'LineReaction
        '
        Me.LineReaction.BorderColor = System.Drawing.Color.Red
        Me.LineReaction.BorderWidth = 2
        Me.LineReaction.Name = "LineReaction"
        Me.LineReaction.X1 = 30
        Me.LineReaction.X2 = 90
        Me.LineReaction.Y1 = 68
        Me.LineReaction.Y2 = 68
        '
        'LinePermSup1
        '
        Me.LinePermSup1.BorderColor = System.Drawing.Color.Red
        Me.LinePermSup1.BorderWidth = 2
        Me.LinePermSup1.Name = "LinePermSup1"
        Me.LinePermSup1.X1 = 60
        Me.LinePermSup1.X2 = 60
        Me.LinePermSup1.Y1 = 119
        Me.LinePermSup1.Y2 = 148
        '
        'LinePermSup3
        '
        Me.LinePermSup3.BorderColor = System.Drawing.Color.Red
        Me.LinePermSup3.BorderWidth = 2
        Me.LinePermSup3.Name = "LinePermSup3"
        Me.LinePermSup3.X1 = 60
        Me.LinePermSup3.X2 = 70
        Me.LinePermSup3.Y1 = 120
        Me.LinePermSup3.Y2 = 131
        '
        'LinePermSup2
        '
        Me.LinePermSup2.BorderColor = System.Drawing.Color.Red
        Me.LinePermSup2.BorderWidth = 2
        Me.LinePermSup2.Name = "LinePermSup2"
        Me.LinePermSup2.X1 = 50
        Me.LinePermSup2.X2 = 60
        Me.LinePermSup2.Y1 = 132
        Me.LinePermSup2.Y2 = 120
        '
        'LinePermSup4
        '
        Me.LinePermSup4.BorderColor = System.Drawing.Color.Red
        Me.LinePermSup4.BorderWidth = 2
        Me.LinePermSup4.Name = "LinePermSup4"
        Me.LinePermSup4.X1 = 30
        Me.LinePermSup4.X2 = 90
        Me.LinePermSup4.Y1 = 142
        Me.LinePermSup4.Y2 = 142
        '
        'LineProp2
        '
        Me.LineProp2.BorderColor = System.Drawing.Color.Red
        Me.LineProp2.BorderWidth = 2
        Me.LineProp2.Name = "LineProp2"
        Me.LineProp2.X1 = 60
        Me.LineProp2.X2 = 60
        Me.LineProp2.Y1 = 201
        Me.LineProp2.Y2 = 224
        '
        'LineProp1
        '
        Me.LineProp1.BorderColor = System.Drawing.Color.Red
        Me.LineProp1.BorderWidth = 2
        Me.LineProp1.Name = "LineProp1"
        Me.LineProp1.X1 = 49
        Me.LineProp1.X2 = 71
        Me.LineProp1.Y1 = 200
        Me.LineProp1.Y2 = 200
        '
        'lineUDL
        '
        Me.lineUDL.BorderColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lineUDL.BorderWidth = 2
        Me.lineUDL.Name = "lineUDL"
        Me.lineUDL.X1 = 30
        Me.lineUDL.X2 = 90
        Me.lineUDL.Y1 = 275
        Me.lineUDL.Y2 = 275
        '
        'lineNegMom
        '
        Me.lineNegMom.BorderColor = System.Drawing.Color.Blue
        Me.lineNegMom.BorderWidth = 2
        Me.lineNegMom.Name = "lineNegMom"
        Me.lineNegMom.X1 = 30
        Me.lineNegMom.X2 = 90
        Me.lineNegMom.Y1 = 333
        Me.lineNegMom.Y2 = 333
        '
        'LinePosMom
        '
        Me.LinePosMom.BorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LinePosMom.BorderWidth = 2
        Me.LinePosMom.Name = "LinePosMom"
        Me.LinePosMom.X1 = 30
        Me.LinePosMom.X2 = 90
        Me.LinePosMom.Y1 = 392
        Me.LinePosMom.Y2 = 392
        '
        'Line3kPa
        '
        Me.Line3kPa.BorderColor = System.Drawing.Color.Magenta
        Me.Line3kPa.BorderWidth = 2
        Me.Line3kPa.Name = "Line3kPa"
        Me.Line3kPa.X1 = 30
        Me.Line3kPa.X2 = 90
        Me.Line3kPa.Y1 = 450
        Me.Line3kPa.Y2 = 450
        '
        'labelFormworkMode
        '
        Me.labelFormworkMode.AutoSize = True
        Me.labelFormworkMode.BackColor = System.Drawing.Color.Navy
        Me.labelFormworkMode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.labelFormworkMode.ForeColor = System.Drawing.Color.White
        Me.labelFormworkMode.Location = New System.Drawing.Point(311, 54)
        Me.labelFormworkMode.Name = "labelFormworkMode"
        Me.labelFormworkMode.Size = New System.Drawing.Size(330, 16)
        Me.labelFormworkMode.TabIndex = 420
        Me.labelFormworkMode.Text = "Click on Formwork Design Results to determine critical areas if any"
        Me.labelFormworkMode.Visible = False
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 400
        '
        'lblCurrentSpan
        '
        Me.lblCurrentSpan.AutoSize = True
        Me.lblCurrentSpan.BackColor = System.Drawing.Color.Gainsboro
        Me.lblCurrentSpan.Location = New System.Drawing.Point(12, 56)
        Me.lblCurrentSpan.Name = "lblCurrentSpan"
        Me.lblCurrentSpan.Size = New System.Drawing.Size(75, 14)
        Me.lblCurrentSpan.TabIndex = 421
        Me.lblCurrentSpan.Text = "Current Block:"
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.SystemColors.Control
        Me.Picture1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Picture1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(354, 37)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture1.Size = New System.Drawing.Size(62, 18)
        Me.Picture1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Picture1.TabIndex = 29
        Me.Picture1.TabStop = False
        Me.Picture1.Visible = False
        '
        'PictLogo
        '
        Me.PictLogo.BackColor = System.Drawing.Color.White
        Me.PictLogo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictLogo.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictLogo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PictLogo.Image = CType(resources.GetObject("PictLogo.Image"), System.Drawing.Image)
        Me.PictLogo.Location = New System.Drawing.Point(688, 27)
        Me.PictLogo.Name = "PictLogo"
        Me.PictLogo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PictLogo.Size = New System.Drawing.Size(95, 33)
        Me.PictLogo.TabIndex = 16
        Me.PictLogo.TabStop = False
        '
        'picStageI
        '
        Me.picStageI.BackColor = System.Drawing.Color.White
        Me.picStageI.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picStageI.Cursor = System.Windows.Forms.Cursors.Default
        Me.picStageI.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picStageI.Location = New System.Drawing.Point(9, 277)
        Me.picStageI.Name = "picStageI"
        Me.picStageI.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picStageI.Size = New System.Drawing.Size(673, 312)
        Me.picStageI.TabIndex = 2
        Me.picStageI.TabStop = False
        '
        'picDeflection
        '
        Me.picDeflection.BackColor = System.Drawing.Color.White
        Me.picDeflection.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picDeflection.Cursor = System.Windows.Forms.Cursors.Default
        Me.picDeflection.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picDeflection.Location = New System.Drawing.Point(9, 73)
        Me.picDeflection.Name = "picDeflection"
        Me.picDeflection.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picDeflection.Size = New System.Drawing.Size(673, 198)
        Me.picDeflection.TabIndex = 1
        Me.picDeflection.TabStop = False
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusLabelAnalOut})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 632)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(815, 22)
        Me.StatusStrip1.TabIndex = 422
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'StatusLabelAnalOut
        '
        Me.StatusLabelAnalOut.BackColor = System.Drawing.Color.Transparent
        Me.StatusLabelAnalOut.Name = "StatusLabelAnalOut"
        Me.StatusLabelAnalOut.Size = New System.Drawing.Size(70, 17)
        Me.StatusLabelAnalOut.Text = "Information"
        '
        'LblDesignResult
        '
        Me.LblDesignResult.AutoSize = True
        Me.LblDesignResult.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LblDesignResult.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblDesignResult.Location = New System.Drawing.Point(311, 29)
        Me.LblDesignResult.Name = "LblDesignResult"
        Me.LblDesignResult.Size = New System.Drawing.Size(60, 16)
        Me.LblDesignResult.TabIndex = 423
        Me.LblDesignResult.Text = "Design OK"
        Me.LblDesignResult.Visible = False
        '
        'lblReport
        '
        Me.lblReport.AutoSize = True
        Me.lblReport.BackColor = System.Drawing.Color.Blue
        Me.lblReport.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReport.ForeColor = System.Drawing.Color.White
        Me.lblReport.Location = New System.Drawing.Point(157, 257)
        Me.lblReport.Name = "lblReport"
        Me.lblReport.Size = New System.Drawing.Size(345, 22)
        Me.lblReport.TabIndex = 424
        Me.lblReport.Text = "Please wait while summary is generated"
        Me.lblReport.Visible = False
        '
        'lblDesOKOther
        '
        Me.lblDesOKOther.AutoSize = True
        Me.lblDesOKOther.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblDesOKOther.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDesOKOther.Location = New System.Drawing.Point(411, 29)
        Me.lblDesOKOther.Name = "lblDesOKOther"
        Me.lblDesOKOther.Size = New System.Drawing.Size(60, 16)
        Me.lblDesOKOther.TabIndex = 425
        Me.lblDesOKOther.Text = "Design OK"
        Me.lblDesOKOther.Visible = False
        '
        'CompAnalOutput
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(815, 654)
        Me.Controls.Add(Me.ZoomAll)
        Me.Controls.Add(Me.ZoomOne)
        Me.Controls.Add(Me.BacktoAnalysis)
        Me.Controls.Add(Me.TabResults)
        Me.Controls.Add(Me.CompDesignButton)
        Me.Controls.Add(Me.BacktoComp)
        Me.Controls.Add(Me.ChangePropPos)
        Me.Controls.Add(Me.BacktoSpans)
        Me.Controls.Add(Me.lblDesOKOther)
        Me.Controls.Add(Me.lblReport)
        Me.Controls.Add(Me.LblDesignResult)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.panelCover)
        Me.Controls.Add(Me.labelFormworkMode)
        Me.Controls.Add(Me.cmdCapture)
        Me.Controls.Add(Me.cmdPrintForm)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.txtWait)
        Me.Controls.Add(Me.PictLogo)
        Me.Controls.Add(Me.picStageI)
        Me.Controls.Add(Me.picDeflection)
        Me.Controls.Add(Me.lblProject)
        Me.Controls.Add(Me.lblProjectName)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lblCurrentSpan)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(4, 23)
        Me.Name = "CompAnalOutput"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = ""
        Me.Text = "Formwork mode Analysis Output"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picStageI, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDeflection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
