<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MessageForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If components IsNot Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblSubMessage3 = New System.Windows.Forms.Label()
        Me.BtnCancel = New System.Windows.Forms.Label()
        Me.lblSubMessage2 = New System.Windows.Forms.Label()
        Me.lblSubMessage = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lblMessage = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.lblSubMessage3)
        Me.Panel1.Controls.Add(Me.BtnCancel)
        Me.Panel1.Controls.Add(Me.lblSubMessage2)
        Me.Panel1.Controls.Add(Me.lblSubMessage)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.lblMessage)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(380, 146)
        Me.Panel1.TabIndex = 1
        '
        'lblSubMessage3
        '
        Me.lblSubMessage3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSubMessage3.Location = New System.Drawing.Point(53, 118)
        Me.lblSubMessage3.Name = "lblSubMessage3"
        Me.lblSubMessage3.Size = New System.Drawing.Size(269, 24)
        Me.lblSubMessage3.TabIndex = 2
        Me.lblSubMessage3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblSubMessage3.Visible = False
        '
        'BtnCancel
        '
        Me.BtnCancel.AutoSize = True
        Me.BtnCancel.Location = New System.Drawing.Point(53, 120)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(269, 14)
        Me.BtnCancel.TabIndex = 6
        Me.BtnCancel.Text = "Press ESC at any time to abort when this step finishes"
        Me.BtnCancel.Visible = False
        '
        'lblSubMessage2
        '
        Me.lblSubMessage2.BackColor = System.Drawing.Color.Transparent
        Me.lblSubMessage2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSubMessage2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSubMessage2.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSubMessage2.ForeColor = System.Drawing.Color.Black
        Me.lblSubMessage2.Location = New System.Drawing.Point(13, 89)
        Me.lblSubMessage2.Name = "lblSubMessage2"
        Me.lblSubMessage2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSubMessage2.Size = New System.Drawing.Size(354, 25)
        Me.lblSubMessage2.TabIndex = 5
        Me.lblSubMessage2.Text = "Please wait ..."
        Me.lblSubMessage2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblSubMessage2.Visible = False
        '
        'lblSubMessage
        '
        Me.lblSubMessage.BackColor = System.Drawing.Color.Transparent
        Me.lblSubMessage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSubMessage.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSubMessage.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSubMessage.ForeColor = System.Drawing.Color.Black
        Me.lblSubMessage.Location = New System.Drawing.Point(13, 58)
        Me.lblSubMessage.Name = "lblSubMessage"
        Me.lblSubMessage.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSubMessage.Size = New System.Drawing.Size(354, 25)
        Me.lblSubMessage.TabIndex = 4
        Me.lblSubMessage.Text = "Please wait while props are added ..."
        Me.lblSubMessage.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel2.Location = New System.Drawing.Point(-1, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(380, 20)
        Me.Panel2.TabIndex = 2
        Me.Panel2.Visible = False
        '
        'lblMessage
        '
        Me.lblMessage.BackColor = System.Drawing.Color.Blue
        Me.lblMessage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMessage.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMessage.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMessage.ForeColor = System.Drawing.Color.Yellow
        Me.lblMessage.Location = New System.Drawing.Point(13, 23)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMessage.Size = New System.Drawing.Size(354, 25)
        Me.lblMessage.TabIndex = 1
        Me.lblMessage.Text = "Formwork Calculations"
        Me.lblMessage.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'MessageForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(380, 89)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "MessageForm"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Project Status"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Public WithEvents lblMessage As System.Windows.Forms.Label
    Public WithEvents lblSubMessage As System.Windows.Forms.Label
    Public WithEvents lblSubMessage2 As System.Windows.Forms.Label
    Friend WithEvents BtnCancel As System.Windows.Forms.Label
    Friend WithEvents lblSubMessage3 As System.Windows.Forms.Label
End Class
