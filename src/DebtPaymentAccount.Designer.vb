Partial Class DebtPaymentAccount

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
    Friend WithEvents cmbTargAccount As System.Windows.Forms.ComboBox
    Friend WithEvents lblTargAccount As System.Windows.Forms.Label
    Friend WithEvents cmbOK As System.Windows.Forms.Button
    Friend WithEvents cmbCancel As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DebtPaymentAccount))
        Me.cmbOK = New System.Windows.Forms.Button
        Me.cmbCancel = New System.Windows.Forms.Button
        Me.cmbTargAccount = New System.Windows.Forms.ComboBox
        Me.lblTargAccount = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'cmbOK
        '
        Me.cmbOK.BackColor = System.Drawing.Color.CornflowerBlue
        Me.cmbOK.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbOK.Location = New System.Drawing.Point(184, 64)
        Me.cmbOK.Name = "cmbOK"
        Me.cmbOK.Size = New System.Drawing.Size(75, 24)
        Me.cmbOK.TabIndex = 0
        Me.cmbOK.Text = "OK"
        Me.cmbOK.UseVisualStyleBackColor = False
        '
        'cmbCancel
        '
        Me.cmbCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmbCancel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCancel.Location = New System.Drawing.Point(288, 64)
        Me.cmbCancel.Name = "cmbCancel"
        Me.cmbCancel.Size = New System.Drawing.Size(75, 24)
        Me.cmbCancel.TabIndex = 1
        Me.cmbCancel.Text = "Cancel"
        '
        'cmbTargAccount
        '
        Me.cmbTargAccount.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTargAccount.DropDownWidth = 300
        Me.cmbTargAccount.Location = New System.Drawing.Point(160, 24)
        Me.cmbTargAccount.Name = "cmbTargAccount"
        Me.cmbTargAccount.Size = New System.Drawing.Size(176, 21)
        Me.cmbTargAccount.TabIndex = 2
        '
        'lblTargAccount
        '
        Me.lblTargAccount.AutoSize = True
        Me.lblTargAccount.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTargAccount.Location = New System.Drawing.Point(32, 26)
        Me.lblTargAccount.Name = "lblTargAccount"
        Me.lblTargAccount.Size = New System.Drawing.Size(114, 15)
        Me.lblTargAccount.TabIndex = 3
        Me.lblTargAccount.Text = "Payment-to Account"
        Me.lblTargAccount.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DebtPaymentAccount
        '
        Me.AcceptButton = Me.cmbOK
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.cmbCancel
        Me.ClientSize = New System.Drawing.Size(392, 106)
        Me.Controls.Add(Me.lblTargAccount)
        Me.Controls.Add(Me.cmbTargAccount)
        Me.Controls.Add(Me.cmbCancel)
        Me.Controls.Add(Me.cmbOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DebtPaymentAccount"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "Confirm Payment-to Account"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
