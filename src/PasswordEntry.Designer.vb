Partial Class PasswordEntry
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents lblOpening As System.Windows.Forms.Label
    Friend WithEvents txbVersion As System.Windows.Forms.TextBox
    Friend WithEvents txbPassword As System.Windows.Forms.TextBox
    Friend WithEvents lblPassword As System.Windows.Forms.Label
    Friend WithEvents cbtOK As System.Windows.Forms.Button
    Friend WithEvents cbtExit As System.Windows.Forms.Button
    Friend WithEvents cbtChangePass As System.Windows.Forms.Button
    Friend WithEvents cbtChangeVers As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PasswordEntry))
        Me.lblOpening = New System.Windows.Forms.Label()
        Me.txbVersion = New System.Windows.Forms.TextBox()
        Me.txbPassword = New System.Windows.Forms.TextBox()
        Me.lblPassword = New System.Windows.Forms.Label()
        Me.cbtOK = New System.Windows.Forms.Button()
        Me.cbtExit = New System.Windows.Forms.Button()
        Me.cbtChangePass = New System.Windows.Forms.Button()
        Me.cbtChangeVers = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblOpening
        '
        Me.lblOpening.AutoSize = True
        Me.lblOpening.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOpening.Location = New System.Drawing.Point(40, 24)
        Me.lblOpening.Name = "lblOpening"
        Me.lblOpening.Size = New System.Drawing.Size(147, 15)
        Me.lblOpening.TabIndex = 0
        Me.lblOpening.Text = "Opening budget version..."
        '
        'txbVersion
        '
        Me.txbVersion.BackColor = System.Drawing.SystemColors.ControlLight
        Me.txbVersion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txbVersion.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txbVersion.Location = New System.Drawing.Point(193, 21)
        Me.txbVersion.Name = "txbVersion"
        Me.txbVersion.ReadOnly = True
        Me.txbVersion.Size = New System.Drawing.Size(215, 21)
        Me.txbVersion.TabIndex = 10
        Me.txbVersion.TabStop = False
        '
        'txbPassword
        '
        Me.txbPassword.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txbPassword.Location = New System.Drawing.Point(109, 98)
        Me.txbPassword.MaxLength = 15
        Me.txbPassword.Name = "txbPassword"
        Me.txbPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txbPassword.Size = New System.Drawing.Size(100, 21)
        Me.txbPassword.TabIndex = 1
        '
        'lblPassword
        '
        Me.lblPassword.AutoSize = True
        Me.lblPassword.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPassword.Location = New System.Drawing.Point(40, 101)
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.Size = New System.Drawing.Size(66, 15)
        Me.lblPassword.TabIndex = 3
        Me.lblPassword.Text = "Password:"
        '
        'cbtOK
        '
        Me.cbtOK.BackColor = System.Drawing.Color.CornflowerBlue
        Me.cbtOK.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtOK.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtOK.Location = New System.Drawing.Point(131, 138)
        Me.cbtOK.Name = "cbtOK"
        Me.cbtOK.Size = New System.Drawing.Size(75, 24)
        Me.cbtOK.TabIndex = 2
        Me.cbtOK.Text = "OK"
        Me.cbtOK.UseVisualStyleBackColor = False
        '
        'cbtExit
        '
        Me.cbtExit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cbtExit.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtExit.Location = New System.Drawing.Point(256, 138)
        Me.cbtExit.Name = "cbtExit"
        Me.cbtExit.Size = New System.Drawing.Size(75, 24)
        Me.cbtExit.TabIndex = 3
        Me.cbtExit.Text = "Exit"
        '
        'cbtChangePass
        '
        Me.cbtChangePass.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtChangePass.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtChangePass.Location = New System.Drawing.Point(279, 95)
        Me.cbtChangePass.Name = "cbtChangePass"
        Me.cbtChangePass.Size = New System.Drawing.Size(127, 23)
        Me.cbtChangePass.TabIndex = 6
        Me.cbtChangePass.Text = "Change Password"
        '
        'cbtChangeVers
        '
        Me.cbtChangeVers.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtChangeVers.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtChangeVers.Location = New System.Drawing.Point(279, 55)
        Me.cbtChangeVers.Name = "cbtChangeVers"
        Me.cbtChangeVers.Size = New System.Drawing.Size(129, 23)
        Me.cbtChangeVers.TabIndex = 4
        Me.cbtChangeVers.Text = "Change Version"
        '
        'PasswordEntry
        '
        Me.AcceptButton = Me.cbtOK
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.cbtExit
        Me.ClientSize = New System.Drawing.Size(456, 178)
        Me.Controls.Add(Me.cbtChangeVers)
        Me.Controls.Add(Me.cbtChangePass)
        Me.Controls.Add(Me.cbtExit)
        Me.Controls.Add(Me.cbtOK)
        Me.Controls.Add(Me.lblPassword)
        Me.Controls.Add(Me.txbPassword)
        Me.Controls.Add(Me.txbVersion)
        Me.Controls.Add(Me.lblOpening)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PasswordEntry"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Password"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
