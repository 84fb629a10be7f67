Imports System.Windows.Forms

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FmwkModeResultsSummary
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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FmwkModeResultsSummary))
        Me.lblResult = New System.Windows.Forms.Label()
        Me.FmwkSummary = New System.Windows.Forms.DataGridView()
        Me.BlockNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SpanNos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PropsFrams = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OK = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SeeDetail = New System.Windows.Forms.Button()
        Me.BackToFmwkInput = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.FmwkSummary, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblResult
        '
        Me.lblResult.AutoSize = True
        Me.lblResult.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResult.Location = New System.Drawing.Point(82, 25)
        Me.lblResult.Name = "lblResult"
        Me.lblResult.Size = New System.Drawing.Size(302, 20)
        Me.lblResult.TabIndex = 0
        Me.lblResult.Text = "Summary of Formwork Mode Results"
        '
        'FmwkSummary
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.FmwkSummary.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.FmwkSummary.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.FmwkSummary.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.BlockNo, Me.SpanNos, Me.PropsFrams, Me.OK})
        Me.FmwkSummary.Location = New System.Drawing.Point(56, 57)
        Me.FmwkSummary.Name = "FmwkSummary"
        Me.FmwkSummary.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.FmwkSummary.RowHeadersVisible = False
        Me.FmwkSummary.AllowUserToAddRows = False
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.FmwkSummary.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.FmwkSummary.ShowEditingIcon = False
        Me.FmwkSummary.Size = New System.Drawing.Size(355, 150)
        Me.FmwkSummary.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.FmwkSummary, "Results of the formwork mode analysis and design are given in this table.")
        '
        'BlockNo
        '
        Me.BlockNo.HeaderText = "Block No"
        Me.BlockNo.Name = "BlockNo"
        Me.BlockNo.Width = 50
        '
        'SpanNos
        '
        Me.SpanNos.HeaderText = "Span Numbers"
        Me.SpanNos.Name = "SpanNos"
        '
        'PropsFrams
        '
        Me.PropsFrams.HeaderText = "No of Props/Frames"
        Me.PropsFrams.Name = "PropsFrams"
        '
        'OK
        '
        Me.OK.HeaderText = "Design OK/Not OK"
        Me.OK.Name = "OK"
        '
        'SeeDetail
        '
        Me.SeeDetail.Location = New System.Drawing.Point(284, 227)
        Me.SeeDetail.Name = "SeeDetail"
        Me.SeeDetail.Size = New System.Drawing.Size(171, 25)
        Me.SeeDetail.TabIndex = 2
        Me.SeeDetail.Text = "See Detailed Analysis/Design >>"
        Me.SeeDetail.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.SeeDetail, "Click this button to see the detailed results of the formwork mode calculations.")
        Me.SeeDetail.UseVisualStyleBackColor = True
        '
        'BackToFmwkInput
        '
        Me.BackToFmwkInput.Location = New System.Drawing.Point(12, 227)
        Me.BackToFmwkInput.Name = "BackToFmwkInput"
        Me.BackToFmwkInput.Size = New System.Drawing.Size(149, 25)
        Me.BackToFmwkInput.TabIndex = 3
        Me.BackToFmwkInput.Text = "<< Back to Formwork Input"
        Me.BackToFmwkInput.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.BackToFmwkInput, "Click this button to return to the formwork input page")
        Me.BackToFmwkInput.UseVisualStyleBackColor = True
        '
        'FmwkModeResultsSummary
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(467, 262)
        Me.ControlBox = False
        Me.Controls.Add(Me.BackToFmwkInput)
        Me.Controls.Add(Me.SeeDetail)
        Me.Controls.Add(Me.FmwkSummary)
        Me.Controls.Add(Me.lblResult)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FmwkModeResultsSummary"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Formwork Mode Result Summary"
        CType(Me.FmwkSummary, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblResult As System.Windows.Forms.Label
    Friend WithEvents FmwkSummary As System.Windows.Forms.DataGridView
    Friend WithEvents BlockNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SpanNos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PropsFrams As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OK As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SeeDetail As Button
    Friend WithEvents BackToFmwkInput As Button
    Friend WithEvents ToolTip1 As ToolTip
End Class
