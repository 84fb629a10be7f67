<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PrintOptions
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PrintOptions))
        Me.listviewSpans = New System.Windows.Forms.ListView()
        Me.SpansItems = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.panelPrint = New System.Windows.Forms.Panel()
        Me.groupPrintTo = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.rdbFile = New System.Windows.Forms.RadioButton()
        Me.radioPrinter = New System.Windows.Forms.RadioButton()
        Me.toolPreview = New System.Windows.Forms.RadioButton()
        Me.buttonCancel = New System.Windows.Forms.Button()
        Me.buttonOk = New System.Windows.Forms.Button()
        Me.groupDuplex = New System.Windows.Forms.GroupBox()
        Me.radioVertical = New System.Windows.Forms.RadioButton()
        Me.radioHorizontal = New System.Windows.Forms.RadioButton()
        Me.radioDefault = New System.Windows.Forms.RadioButton()
        Me.radioSimplex = New System.Windows.Forms.RadioButton()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.panelPrint.SuspendLayout()
        Me.groupPrintTo.SuspendLayout()
        Me.groupDuplex.SuspendLayout()
        Me.SuspendLayout()
        '
        'listviewSpans
        '
        Me.listviewSpans.CheckBoxes = True
        Me.listviewSpans.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.SpansItems})
        Me.listviewSpans.Location = New System.Drawing.Point(11, 12)
        Me.listviewSpans.MultiSelect = False
        Me.listviewSpans.Name = "listviewSpans"
        Me.listviewSpans.Size = New System.Drawing.Size(156, 240)
        Me.listviewSpans.TabIndex = 0
        Me.listviewSpans.UseCompatibleStateImageBehavior = False
        Me.listviewSpans.View = System.Windows.Forms.View.Details
        '
        'SpansItems
        '
        Me.SpansItems.Text = "Spans"
        Me.SpansItems.Width = 152
        '
        'panelPrint
        '
        Me.panelPrint.Controls.Add(Me.groupPrintTo)
        Me.panelPrint.Controls.Add(Me.buttonCancel)
        Me.panelPrint.Controls.Add(Me.buttonOk)
        Me.panelPrint.Controls.Add(Me.groupDuplex)
        Me.panelPrint.Location = New System.Drawing.Point(177, 8)
        Me.panelPrint.Name = "panelPrint"
        Me.panelPrint.Size = New System.Drawing.Size(216, 244)
        Me.panelPrint.TabIndex = 5
        '
        'groupPrintTo
        '
        Me.groupPrintTo.Controls.Add(Me.Label1)
        Me.groupPrintTo.Controls.Add(Me.rdbFile)
        Me.groupPrintTo.Controls.Add(Me.radioPrinter)
        Me.groupPrintTo.Controls.Add(Me.toolPreview)
        Me.groupPrintTo.Location = New System.Drawing.Point(1, 3)
        Me.groupPrintTo.Name = "groupPrintTo"
        Me.groupPrintTo.Size = New System.Drawing.Size(201, 78)
        Me.groupPrintTo.TabIndex = 8
        Me.groupPrintTo.TabStop = False
        Me.groupPrintTo.Text = "Print To"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(110, 41)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 20)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "(image per page)"
        '
        'rdbFile
        '
        Me.rdbFile.AutoSize = True
        Me.rdbFile.Location = New System.Drawing.Point(110, 21)
        Me.rdbFile.Name = "rdbFile"
        Me.rdbFile.Size = New System.Drawing.Size(83, 17)
        Me.rdbFile.TabIndex = 2
        Me.rdbFile.Text = "File (images)"
        Me.rdbFile.UseVisualStyleBackColor = True
        '
        'radioPrinter
        '
        Me.radioPrinter.AutoSize = True
        Me.radioPrinter.Location = New System.Drawing.Point(29, 44)
        Me.radioPrinter.Name = "radioPrinter"
        Me.radioPrinter.Size = New System.Drawing.Size(55, 17)
        Me.radioPrinter.TabIndex = 1
        Me.radioPrinter.Text = "Printer"
        Me.radioPrinter.UseVisualStyleBackColor = True
        '
        'toolPreview
        '
        Me.toolPreview.AutoSize = True
        Me.toolPreview.Checked = True
        Me.toolPreview.Location = New System.Drawing.Point(29, 21)
        Me.toolPreview.Name = "toolPreview"
        Me.toolPreview.Size = New System.Drawing.Size(63, 17)
        Me.toolPreview.TabIndex = 0
        Me.toolPreview.TabStop = True
        Me.toolPreview.Text = "Preview"
        Me.toolPreview.UseVisualStyleBackColor = True
        '
        'buttonCancel
        '
        Me.buttonCancel.Location = New System.Drawing.Point(99, 205)
        Me.buttonCancel.Name = "buttonCancel"
        Me.buttonCancel.Size = New System.Drawing.Size(77, 23)
        Me.buttonCancel.TabIndex = 7
        Me.buttonCancel.Text = "Cancel"
        Me.buttonCancel.UseVisualStyleBackColor = True
        '
        'buttonOk
        '
        Me.buttonOk.Location = New System.Drawing.Point(16, 205)
        Me.buttonOk.Name = "buttonOk"
        Me.buttonOk.Size = New System.Drawing.Size(77, 23)
        Me.buttonOk.TabIndex = 6
        Me.buttonOk.Text = "OK"
        Me.buttonOk.UseVisualStyleBackColor = True
        '
        'groupDuplex
        '
        Me.groupDuplex.Controls.Add(Me.radioVertical)
        Me.groupDuplex.Controls.Add(Me.radioHorizontal)
        Me.groupDuplex.Controls.Add(Me.radioDefault)
        Me.groupDuplex.Controls.Add(Me.radioSimplex)
        Me.groupDuplex.Location = New System.Drawing.Point(1, 99)
        Me.groupDuplex.Name = "groupDuplex"
        Me.groupDuplex.Size = New System.Drawing.Size(200, 96)
        Me.groupDuplex.TabIndex = 5
        Me.groupDuplex.TabStop = False
        Me.groupDuplex.Text = "Print Finishing"
        '
        'radioVertical
        '
        Me.radioVertical.AutoSize = True
        Me.radioVertical.Location = New System.Drawing.Point(15, 65)
        Me.radioVertical.Name = "radioVertical"
        Me.radioVertical.Size = New System.Drawing.Size(183, 17)
        Me.radioVertical.TabIndex = 3
        Me.radioVertical.Text = "Double sided - short edge binding"
        Me.radioVertical.UseVisualStyleBackColor = True
        '
        'radioHorizontal
        '
        Me.radioHorizontal.AutoSize = True
        Me.radioHorizontal.Location = New System.Drawing.Point(15, 42)
        Me.radioHorizontal.Name = "radioHorizontal"
        Me.radioHorizontal.Size = New System.Drawing.Size(180, 17)
        Me.radioHorizontal.TabIndex = 2
        Me.radioHorizontal.Text = "Double sided - long edge binding"
        Me.radioHorizontal.UseVisualStyleBackColor = True
        '
        'radioDefault
        '
        Me.radioDefault.AutoSize = True
        Me.radioDefault.Checked = True
        Me.radioDefault.Location = New System.Drawing.Point(15, 19)
        Me.radioDefault.Name = "radioDefault"
        Me.radioDefault.Size = New System.Drawing.Size(82, 17)
        Me.radioDefault.TabIndex = 0
        Me.radioDefault.TabStop = True
        Me.radioDefault.Text = "Single sided"
        Me.radioDefault.UseVisualStyleBackColor = True
        '
        'radioSimplex
        '
        Me.radioSimplex.AutoSize = True
        Me.radioSimplex.Location = New System.Drawing.Point(54, 106)
        Me.radioSimplex.Name = "radioSimplex"
        Me.radioSimplex.Size = New System.Drawing.Size(61, 17)
        Me.radioSimplex.TabIndex = 1
        Me.radioSimplex.Text = "Simplex"
        Me.radioSimplex.UseVisualStyleBackColor = True
        Me.radioSimplex.Visible = False
        '
        'PrintDocument1
        '
        '
        'PrintOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(405, 281)
        Me.ControlBox = False
        Me.Controls.Add(Me.panelPrint)
        Me.Controls.Add(Me.listviewSpans)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "PrintOptions"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Print Options"
        Me.panelPrint.ResumeLayout(False)
        Me.groupPrintTo.ResumeLayout(False)
        Me.groupPrintTo.PerformLayout()
        Me.groupDuplex.ResumeLayout(False)
        Me.groupDuplex.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents listviewSpans As System.Windows.Forms.ListView
    Friend WithEvents SpansItems As System.Windows.Forms.ColumnHeader
    Friend WithEvents panelPrint As System.Windows.Forms.Panel
    Friend WithEvents groupPrintTo As System.Windows.Forms.GroupBox
    Friend WithEvents radioPrinter As System.Windows.Forms.RadioButton
    Friend WithEvents toolPreview As System.Windows.Forms.RadioButton
    Friend WithEvents buttonCancel As System.Windows.Forms.Button
    Friend WithEvents buttonOk As System.Windows.Forms.Button
    Friend WithEvents groupDuplex As System.Windows.Forms.GroupBox
    Friend WithEvents radioVertical As System.Windows.Forms.RadioButton
    Friend WithEvents radioHorizontal As System.Windows.Forms.RadioButton
    Friend WithEvents radioSimplex As System.Windows.Forms.RadioButton
    Friend WithEvents radioDefault As System.Windows.Forms.RadioButton
    Friend WithEvents rdbFile As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
End Class
