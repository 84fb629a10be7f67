<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.PicBackground = New System.Windows.Forms.Panel()
        Me.ChangeUser = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ButtonExit = New System.Windows.Forms.Button()
        Me.StatusLabel = New System.Windows.Forms.Label()
        Me.lblHeading = New System.Windows.Forms.Label()
        Me.Accept = New System.Windows.Forms.Button()
        Me.lblCopyright = New System.Windows.Forms.Label()
        Me.lbldisclaimer = New System.Windows.Forms.TextBox()
        Me.lblTitle = New System.Windows.Forms.TextBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PicBackground.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PicBackground
        '
        Me.PicBackground.BackColor = System.Drawing.Color.Black
        Me.PicBackground.BackgroundImage = CType(resources.GetObject("PicBackground.BackgroundImage"), System.Drawing.Image)
        Me.PicBackground.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PicBackground.Controls.Add(Me.ChangeUser)
        Me.PicBackground.Controls.Add(Me.Label1)
        Me.PicBackground.Controls.Add(Me.ButtonExit)
        Me.PicBackground.Controls.Add(Me.StatusLabel)
        Me.PicBackground.Controls.Add(Me.lblHeading)
        Me.PicBackground.Controls.Add(Me.Accept)
        Me.PicBackground.Controls.Add(Me.lblCopyright)
        Me.PicBackground.Controls.Add(Me.lbldisclaimer)
        Me.PicBackground.Controls.Add(Me.lblTitle)
        Me.PicBackground.Cursor = System.Windows.Forms.Cursors.Default
        Me.PicBackground.ForeColor = System.Drawing.Color.Black
        Me.PicBackground.Location = New System.Drawing.Point(-9, -15)
        Me.PicBackground.Name = "PicBackground"
        Me.PicBackground.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PicBackground.Size = New System.Drawing.Size(721, 592)
        Me.PicBackground.TabIndex = 161
        Me.PicBackground.TabStop = True
        '
        'ChangeUser
        '
        Me.ChangeUser.BackColor = System.Drawing.Color.Silver
        Me.ChangeUser.Font = New System.Drawing.Font("Arial Narrow", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChangeUser.Location = New System.Drawing.Point(530, 82)
        Me.ChangeUser.Name = "ChangeUser"
        Me.ChangeUser.Size = New System.Drawing.Size(120, 27)
        Me.ChangeUser.TabIndex = 20
        Me.ChangeUser.Text = "Click to change"
        Me.ChangeUser.UseVisualStyleBackColor = False
        Me.ChangeUser.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Yellow
        Me.Label1.Location = New System.Drawing.Point(303, 573)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(155, 13)
        Me.Label1.TabIndex = 19
        Me.Label1.Text = "Design based on AS3600:2009"
        '
        'ButtonExit
        '
        Me.ButtonExit.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ButtonExit.Font = New System.Drawing.Font("Arial Narrow", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonExit.Location = New System.Drawing.Point(255, 288)
        Me.ButtonExit.Name = "ButtonExit"
        Me.ButtonExit.Size = New System.Drawing.Size(212, 34)
        Me.ButtonExit.TabIndex = 18
        Me.ButtonExit.Text = "Exit"
        Me.ButtonExit.UseVisualStyleBackColor = False
        '
        'StatusLabel
        '
        Me.StatusLabel.AutoSize = True
        Me.StatusLabel.BackColor = System.Drawing.Color.Silver
        Me.StatusLabel.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusLabel.Location = New System.Drawing.Point(206, 82)
        Me.StatusLabel.Name = "StatusLabel"
        Me.StatusLabel.Size = New System.Drawing.Size(0, 27)
        Me.StatusLabel.TabIndex = 17
        Me.StatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHeading
        '
        Me.lblHeading.AutoSize = True
        Me.lblHeading.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeading.ForeColor = System.Drawing.Color.White
        Me.lblHeading.Location = New System.Drawing.Point(21, 365)
        Me.lblHeading.Name = "lblHeading"
        Me.lblHeading.Size = New System.Drawing.Size(314, 24)
        Me.lblHeading.TabIndex = 16
        Me.lblHeading.Text = "Important Note and Disclaimer"
        '
        'Accept
        '
        Me.Accept.AutoSize = True
        Me.Accept.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Accept.Font = New System.Drawing.Font("Arial Narrow", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Accept.Location = New System.Drawing.Point(211, 241)
        Me.Accept.Name = "Accept"
        Me.Accept.Size = New System.Drawing.Size(294, 41)
        Me.Accept.TabIndex = 15
        Me.Accept.Text = "Accept Disclaimer and Continue"
        Me.Accept.UseVisualStyleBackColor = False
        '
        'lblCopyright
        '
        Me.lblCopyright.AutoSize = True
        Me.lblCopyright.ForeColor = System.Drawing.Color.Yellow
        Me.lblCopyright.Location = New System.Drawing.Point(21, 573)
        Me.lblCopyright.Name = "lblCopyright"
        Me.lblCopyright.Size = New System.Drawing.Size(251, 13)
        Me.lblCopyright.TabIndex = 14
        Me.lblCopyright.Text = "© Copyright Obsatra Corporation Pty Ltd March 2019"
        '
        'lbldisclaimer
        '
        Me.lbldisclaimer.AcceptsReturn = True
        Me.lbldisclaimer.BackColor = System.Drawing.Color.Black
        Me.lbldisclaimer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbldisclaimer.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.lbldisclaimer.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldisclaimer.ForeColor = System.Drawing.Color.White
        Me.lbldisclaimer.Location = New System.Drawing.Point(13, 392)
        Me.lbldisclaimer.MaxLength = 0
        Me.lbldisclaimer.Multiline = True
        Me.lbldisclaimer.Name = "lbldisclaimer"
        Me.lbldisclaimer.ReadOnly = True
        Me.lbldisclaimer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbldisclaimer.Size = New System.Drawing.Size(445, 178)
        Me.lbldisclaimer.TabIndex = 13
        Me.lbldisclaimer.Text = resources.GetString("lbldisclaimer.Text")
        '
        'lblTitle
        '
        Me.lblTitle.AcceptsReturn = True
        Me.lblTitle.BackColor = System.Drawing.Color.Black
        Me.lblTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTitle.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.lblTitle.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.ForeColor = System.Drawing.Color.Gold
        Me.lblTitle.Location = New System.Drawing.Point(109, 16)
        Me.lblTitle.MaxLength = 0
        Me.lblTitle.Multiline = True
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.ReadOnly = True
        Me.lblTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTitle.Size = New System.Drawing.Size(497, 63)
        Me.lblTitle.TabIndex = 10
        Me.lblTitle.Text = "Obsatra JalroLia® Slab Designer™" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Version 3.0"
        Me.lblTitle.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(4, 6)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(781, 556)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(712, 580)
        Me.Controls.Add(Me.PicBackground)
        Me.Controls.Add(Me.PictureBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "MainForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Obsatra JalroLia® Slab Designer "
        Me.PicBackground.ResumeLayout(False)
        Me.PicBackground.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents PictureBox1 As PictureBox
    Public WithEvents PicBackground As Panel
    Friend WithEvents lblHeading As Label
    Friend WithEvents Accept As Button
    Friend WithEvents lblCopyright As Label
    Public WithEvents lbldisclaimer As TextBox
    Public WithEvents lblTitle As TextBox
    Friend WithEvents StatusLabel As Label
    Friend WithEvents ButtonExit As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents ChangeUser As Button
End Class
