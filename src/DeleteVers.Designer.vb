Partial Class DeleteVers

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents cbtOK As System.Windows.Forms.Button
    Friend WithEvents lblPassword As System.Windows.Forms.Label
    Friend WithEvents txbPassword As System.Windows.Forms.TextBox
    Friend WithEvents txbVersion As System.Windows.Forms.TextBox
    Friend WithEvents lblOpening As System.Windows.Forms.Label
    Friend WithEvents lblWarning As System.Windows.Forms.Label
    Friend WithEvents cbtCancel As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DeleteVers))
        Me.cbtCancel = New System.Windows.Forms.Button
        Me.cbtOK = New System.Windows.Forms.Button
        Me.lblPassword = New System.Windows.Forms.Label
        Me.txbPassword = New System.Windows.Forms.TextBox
        Me.txbVersion = New System.Windows.Forms.TextBox
        Me.lblOpening = New System.Windows.Forms.Label
        Me.lblWarning = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'cbtCancel
        '
        Me.cbtCancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cbtCancel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtCancel.Location = New System.Drawing.Point(344, 136)
        Me.cbtCancel.Name = "cbtCancel"
        Me.cbtCancel.Size = New System.Drawing.Size(75, 24)
        Me.cbtCancel.TabIndex = 14
        Me.cbtCancel.Text = "Cancel"
        '
        'cbtOK
        '
        Me.cbtOK.BackColor = System.Drawing.Color.CornflowerBlue
        Me.cbtOK.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtOK.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtOK.Location = New System.Drawing.Point(232, 136)
        Me.cbtOK.Name = "cbtOK"
        Me.cbtOK.Size = New System.Drawing.Size(75, 24)
        Me.cbtOK.TabIndex = 13
        Me.cbtOK.Text = "OK"
        Me.cbtOK.UseVisualStyleBackColor = False
        '
        'lblPassword
        '
        Me.lblPassword.AutoSize = True
        Me.lblPassword.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPassword.Location = New System.Drawing.Point(24, 138)
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.Size = New System.Drawing.Size(66, 15)
        Me.lblPassword.TabIndex = 15
        Me.lblPassword.Text = "Password:"
        '
        'txbPassword
        '
        Me.txbPassword.Location = New System.Drawing.Point(93, 136)
        Me.txbPassword.Name = "txbPassword"
        Me.txbPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txbPassword.Size = New System.Drawing.Size(100, 20)
        Me.txbPassword.TabIndex = 12
        '
        'txbVersion
        '
        Me.txbVersion.BackColor = System.Drawing.SystemColors.ControlLight
        Me.txbVersion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txbVersion.Location = New System.Drawing.Point(168, 16)
        Me.txbVersion.Name = "txbVersion"
        Me.txbVersion.ReadOnly = True
        Me.txbVersion.Size = New System.Drawing.Size(224, 20)
        Me.txbVersion.TabIndex = 16
        Me.txbVersion.TabStop = False
        '
        'lblOpening
        '
        Me.lblOpening.AutoSize = True
        Me.lblOpening.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOpening.Location = New System.Drawing.Point(24, 18)
        Me.lblOpening.Name = "lblOpening"
        Me.lblOpening.Size = New System.Drawing.Size(136, 15)
        Me.lblOpening.TabIndex = 11
        Me.lblOpening.Text = "Delete budget version..."
        '
        'lblWarning
        '
        Me.lblWarning.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWarning.Location = New System.Drawing.Point(24, 56)
        Me.lblWarning.Name = "lblWarning"
        Me.lblWarning.Size = New System.Drawing.Size(392, 56)
        Me.lblWarning.TabIndex = 17
        Me.lblWarning.Text = "Are you sure..."
        '
        'DeleteVers
        '
        Me.AcceptButton = Me.cbtOK
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.cbtCancel
        Me.ClientSize = New System.Drawing.Size(448, 178)
        Me.Controls.Add(Me.lblWarning)
        Me.Controls.Add(Me.cbtCancel)
        Me.Controls.Add(Me.cbtOK)
        Me.Controls.Add(Me.lblPassword)
        Me.Controls.Add(Me.txbPassword)
        Me.Controls.Add(Me.txbVersion)
        Me.Controls.Add(Me.lblOpening)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DeleteVers"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Delete Version"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
