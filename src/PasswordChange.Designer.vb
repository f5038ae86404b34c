Partial Class PasswordChange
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
    Friend WithEvents txbNew As System.Windows.Forms.TextBox
    Friend WithEvents txbReentry As System.Windows.Forms.TextBox
    Friend WithEvents cbtSave As System.Windows.Forms.Button
    Friend WithEvents cbtCancel As System.Windows.Forms.Button
    Friend WithEvents lblNew As System.Windows.Forms.Label
    Friend WithEvents lblReentry As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PasswordChange))
        Me.txbNew = New System.Windows.Forms.TextBox()
        Me.txbReentry = New System.Windows.Forms.TextBox()
        Me.cbtSave = New System.Windows.Forms.Button()
        Me.cbtCancel = New System.Windows.Forms.Button()
        Me.lblNew = New System.Windows.Forms.Label()
        Me.lblReentry = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'txbNew
        '
        Me.txbNew.Location = New System.Drawing.Point(164, 30)
        Me.txbNew.MaxLength = 15
        Me.txbNew.Name = "txbNew"
        Me.txbNew.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txbNew.Size = New System.Drawing.Size(100, 20)
        Me.txbNew.TabIndex = 1
        '
        'txbReentry
        '
        Me.txbReentry.Location = New System.Drawing.Point(164, 65)
        Me.txbReentry.MaxLength = 15
        Me.txbReentry.Name = "txbReentry"
        Me.txbReentry.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txbReentry.Size = New System.Drawing.Size(100, 20)
        Me.txbReentry.TabIndex = 2
        '
        'cbtSave
        '
        Me.cbtSave.BackColor = System.Drawing.Color.LimeGreen
        Me.cbtSave.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtSave.Location = New System.Drawing.Point(120, 104)
        Me.cbtSave.Name = "cbtSave"
        Me.cbtSave.Size = New System.Drawing.Size(75, 24)
        Me.cbtSave.TabIndex = 3
        Me.cbtSave.Text = "Save"
        Me.cbtSave.UseVisualStyleBackColor = False
        '
        'cbtCancel
        '
        Me.cbtCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cbtCancel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtCancel.Location = New System.Drawing.Point(224, 104)
        Me.cbtCancel.Name = "cbtCancel"
        Me.cbtCancel.Size = New System.Drawing.Size(75, 24)
        Me.cbtCancel.TabIndex = 4
        Me.cbtCancel.Text = "Cancel"
        '
        'lblNew
        '
        Me.lblNew.AutoSize = True
        Me.lblNew.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNew.Location = New System.Drawing.Point(24, 32)
        Me.lblNew.Name = "lblNew"
        Me.lblNew.Size = New System.Drawing.Size(121, 15)
        Me.lblNew.TabIndex = 4
        Me.lblNew.Text = "Enter new Password"
        '
        'lblReentry
        '
        Me.lblReentry.AutoSize = True
        Me.lblReentry.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReentry.Location = New System.Drawing.Point(24, 67)
        Me.lblReentry.Name = "lblReentry"
        Me.lblReentry.Size = New System.Drawing.Size(135, 15)
        Me.lblReentry.TabIndex = 5
        Me.lblReentry.Text = "Reenter new password"
        '
        'PasswordChange
        '
        Me.AcceptButton = Me.cbtSave
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.cbtCancel
        Me.ClientSize = New System.Drawing.Size(328, 146)
        Me.Controls.Add(Me.lblReentry)
        Me.Controls.Add(Me.lblNew)
        Me.Controls.Add(Me.cbtCancel)
        Me.Controls.Add(Me.cbtSave)
        Me.Controls.Add(Me.txbReentry)
        Me.Controls.Add(Me.txbNew)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PasswordChange"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Change Password"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
