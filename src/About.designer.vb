<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class About
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents rtbInfo As System.Windows.Forms.RichTextBox
    Friend WithEvents lblLicense As System.Windows.Forms.Label
    Friend WithEvents rtbLicense As System.Windows.Forms.RichTextBox
    Friend WithEvents cbtOK As System.Windows.Forms.Button
    Friend WithEvents rtbWarning As System.Windows.Forms.RichTextBox
    Friend WithEvents cbtReadMe As System.Windows.Forms.Button
    Friend WithEvents pcbLogo As System.Windows.Forms.PictureBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(About))
        Me.rtbInfo = New System.Windows.Forms.RichTextBox()
        Me.lblLicense = New System.Windows.Forms.Label()
        Me.rtbLicense = New System.Windows.Forms.RichTextBox()
        Me.cbtOK = New System.Windows.Forms.Button()
        Me.rtbWarning = New System.Windows.Forms.RichTextBox()
        Me.pcbLogo = New System.Windows.Forms.PictureBox()
        Me.cbtReadMe = New System.Windows.Forms.Button()
        CType(Me.pcbLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'rtbInfo
        '
        Me.rtbInfo.BackColor = System.Drawing.SystemColors.Control
        Me.rtbInfo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rtbInfo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtbInfo.Location = New System.Drawing.Point(96, 16)
        Me.rtbInfo.Name = "rtbInfo"
        Me.rtbInfo.ReadOnly = True
        Me.rtbInfo.Size = New System.Drawing.Size(376, 168)
        Me.rtbInfo.TabIndex = 0
        Me.rtbInfo.TabStop = False
        Me.rtbInfo.Text = "Version 1.0..."
        '
        'lblLicense
        '
        Me.lblLicense.AutoSize = True
        Me.lblLicense.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLicense.Location = New System.Drawing.Point(96, 192)
        Me.lblLicense.Name = "lblLicense"
        Me.lblLicense.Size = New System.Drawing.Size(160, 15)
        Me.lblLicense.TabIndex = 1
        Me.lblLicense.Text = "This product is licensed to..."
        '
        'rtbLicense
        '
        Me.rtbLicense.BackColor = System.Drawing.SystemColors.Control
        Me.rtbLicense.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtbLicense.Location = New System.Drawing.Point(96, 208)
        Me.rtbLicense.Name = "rtbLicense"
        Me.rtbLicense.ReadOnly = True
        Me.rtbLicense.Size = New System.Drawing.Size(376, 56)
        Me.rtbLicense.TabIndex = 1
        Me.rtbLicense.TabStop = False
        Me.rtbLicense.Text = "User name"
        '
        'cbtOK
        '
        Me.cbtOK.BackColor = System.Drawing.Color.CornflowerBlue
        Me.cbtOK.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtOK.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtOK.Location = New System.Drawing.Point(400, 288)
        Me.cbtOK.Name = "cbtOK"
        Me.cbtOK.Size = New System.Drawing.Size(75, 24)
        Me.cbtOK.TabIndex = 10
        Me.cbtOK.Text = "OK"
        Me.cbtOK.UseVisualStyleBackColor = False
        '
        'rtbWarning
        '
        Me.rtbWarning.BackColor = System.Drawing.SystemColors.Control
        Me.rtbWarning.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rtbWarning.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtbWarning.Location = New System.Drawing.Point(16, 288)
        Me.rtbWarning.Name = "rtbWarning"
        Me.rtbWarning.ReadOnly = True
        Me.rtbWarning.Size = New System.Drawing.Size(360, 72)
        Me.rtbWarning.TabIndex = 3
        Me.rtbWarning.TabStop = False
        Me.rtbWarning.Text = "Warning..."
        '
        'pcbLogo
        '
        Me.pcbLogo.Image = CType(resources.GetObject("pcbLogo.Image"), System.Drawing.Image)
        Me.pcbLogo.Location = New System.Drawing.Point(16, 16)
        Me.pcbLogo.Name = "pcbLogo"
        Me.pcbLogo.Size = New System.Drawing.Size(64, 248)
        Me.pcbLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pcbLogo.TabIndex = 5
        Me.pcbLogo.TabStop = False
        '
        'cbtReadMe
        '
        Me.cbtReadMe.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtReadMe.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtReadMe.Location = New System.Drawing.Point(400, 335)
        Me.cbtReadMe.Name = "cbtReadMe"
        Me.cbtReadMe.Size = New System.Drawing.Size(75, 24)
        Me.cbtReadMe.TabIndex = 11
        Me.cbtReadMe.Text = "Read Me"
        '
        'About
        '
        Me.AcceptButton = Me.cbtOK
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(488, 370)
        Me.Controls.Add(Me.cbtReadMe)
        Me.Controls.Add(Me.pcbLogo)
        Me.Controls.Add(Me.rtbWarning)
        Me.Controls.Add(Me.cbtOK)
        Me.Controls.Add(Me.rtbLicense)
        Me.Controls.Add(Me.rtbInfo)
        Me.Controls.Add(Me.lblLicense)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "About"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "About selvoTro"
        CType(Me.pcbLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
