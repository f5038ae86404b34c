<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OFXNewPsw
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(OFXNewPsw))
        Me.lblNewPsw2 = New System.Windows.Forms.Label
        Me.txbNewPsw2 = New System.Windows.Forms.TextBox
        Me.lblNewPsw = New System.Windows.Forms.Label
        Me.txbNewPsw = New System.Windows.Forms.TextBox
        Me.lblOldPsw = New System.Windows.Forms.Label
        Me.txbOldPsw = New System.Windows.Forms.TextBox
        Me.lblInstructions = New System.Windows.Forms.Label
        Me.cbtCancel = New System.Windows.Forms.Button
        Me.cbtSubmit = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblNewPsw2
        '
        Me.lblNewPsw2.AutoSize = True
        Me.lblNewPsw2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNewPsw2.Location = New System.Drawing.Point(179, 164)
        Me.lblNewPsw2.Name = "lblNewPsw2"
        Me.lblNewPsw2.Size = New System.Drawing.Size(42, 15)
        Me.lblNewPsw2.TabIndex = 52
        Me.lblNewPsw2.Text = "repeat"
        '
        'txbNewPsw2
        '
        Me.txbNewPsw2.Location = New System.Drawing.Point(179, 185)
        Me.txbNewPsw2.MaxLength = 50
        Me.txbNewPsw2.Name = "txbNewPsw2"
        Me.txbNewPsw2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txbNewPsw2.Size = New System.Drawing.Size(140, 21)
        Me.txbNewPsw2.TabIndex = 3
        '
        'lblNewPsw
        '
        Me.lblNewPsw.AutoSize = True
        Me.lblNewPsw.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNewPsw.Location = New System.Drawing.Point(33, 164)
        Me.lblNewPsw.Name = "lblNewPsw"
        Me.lblNewPsw.Size = New System.Drawing.Size(91, 15)
        Me.lblNewPsw.TabIndex = 51
        Me.lblNewPsw.Text = "New Password"
        '
        'txbNewPsw
        '
        Me.txbNewPsw.Location = New System.Drawing.Point(33, 185)
        Me.txbNewPsw.MaxLength = 50
        Me.txbNewPsw.Name = "txbNewPsw"
        Me.txbNewPsw.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txbNewPsw.Size = New System.Drawing.Size(140, 21)
        Me.txbNewPsw.TabIndex = 2
        '
        'lblOldPsw
        '
        Me.lblOldPsw.AutoSize = True
        Me.lblOldPsw.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOldPsw.Location = New System.Drawing.Point(33, 117)
        Me.lblOldPsw.Name = "lblOldPsw"
        Me.lblOldPsw.Size = New System.Drawing.Size(85, 15)
        Me.lblOldPsw.TabIndex = 54
        Me.lblOldPsw.Text = "Old Password"
        '
        'txbOldPsw
        '
        Me.txbOldPsw.Location = New System.Drawing.Point(33, 137)
        Me.txbOldPsw.MaxLength = 50
        Me.txbOldPsw.Name = "txbOldPsw"
        Me.txbOldPsw.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txbOldPsw.Size = New System.Drawing.Size(140, 21)
        Me.txbOldPsw.TabIndex = 1
        '
        'lblInstructions
        '
        Me.lblInstructions.Location = New System.Drawing.Point(30, 26)
        Me.lblInstructions.Name = "lblInstructions"
        Me.lblInstructions.Size = New System.Drawing.Size(289, 76)
        Me.lblInstructions.TabIndex = 55
        Me.lblInstructions.Text = "Use this form to create a new password with your bank.  This is the password for " & _
            "your Open Financial Exchange access.  It may be different from your normal accou" & _
            "nt access."
        '
        'cbtCancel
        '
        Me.cbtCancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cbtCancel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtCancel.Location = New System.Drawing.Point(215, 234)
        Me.cbtCancel.Name = "cbtCancel"
        Me.cbtCancel.Size = New System.Drawing.Size(75, 24)
        Me.cbtCancel.TabIndex = 5
        Me.cbtCancel.Text = "Cancel"
        '
        'cbtSubmit
        '
        Me.cbtSubmit.BackColor = System.Drawing.Color.LimeGreen
        Me.cbtSubmit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtSubmit.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtSubmit.Location = New System.Drawing.Point(113, 234)
        Me.cbtSubmit.Name = "cbtSubmit"
        Me.cbtSubmit.Size = New System.Drawing.Size(75, 24)
        Me.cbtSubmit.TabIndex = 4
        Me.cbtSubmit.Text = "Submit"
        Me.cbtSubmit.UseVisualStyleBackColor = False
        '
        'OFXNewPsw
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(354, 284)
        Me.Controls.Add(Me.cbtCancel)
        Me.Controls.Add(Me.cbtSubmit)
        Me.Controls.Add(Me.lblInstructions)
        Me.Controls.Add(Me.lblOldPsw)
        Me.Controls.Add(Me.txbOldPsw)
        Me.Controls.Add(Me.lblNewPsw2)
        Me.Controls.Add(Me.txbNewPsw2)
        Me.Controls.Add(Me.lblNewPsw)
        Me.Controls.Add(Me.txbNewPsw)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "OFXNewPsw"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Change OFX Password"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblNewPsw2 As System.Windows.Forms.Label
    Friend WithEvents txbNewPsw2 As System.Windows.Forms.TextBox
    Friend WithEvents lblNewPsw As System.Windows.Forms.Label
    Friend WithEvents txbNewPsw As System.Windows.Forms.TextBox
    Friend WithEvents lblOldPsw As System.Windows.Forms.Label
    Friend WithEvents txbOldPsw As System.Windows.Forms.TextBox
    Friend WithEvents lblInstructions As System.Windows.Forms.Label
    Friend WithEvents cbtCancel As System.Windows.Forms.Button
    Friend WithEvents cbtSubmit As System.Windows.Forms.Button
End Class
