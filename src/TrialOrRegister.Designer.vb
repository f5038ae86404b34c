<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TrialOrRegister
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TrialOrRegister))
        Me.cbtContinue = New System.Windows.Forms.Button
        Me.cbtRegister = New System.Windows.Forms.Button
        Me.lblDaysLeft = New System.Windows.Forms.Label
        Me.lblSpecial = New System.Windows.Forms.Label
        Me.lblBuyNow = New System.Windows.Forms.Label
        Me.lblExpiration = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'cbtContinue
        '
        Me.cbtContinue.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cbtContinue.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtContinue.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtContinue.Location = New System.Drawing.Point(242, 229)
        Me.cbtContinue.Margin = New System.Windows.Forms.Padding(3, 23, 3, 23)
        Me.cbtContinue.Name = "cbtContinue"
        Me.cbtContinue.Size = New System.Drawing.Size(175, 28)
        Me.cbtContinue.TabIndex = 5
        Me.cbtContinue.Text = "Continue with Trial"
        '
        'cbtRegister
        '
        Me.cbtRegister.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cbtRegister.BackColor = System.Drawing.Color.LimeGreen
        Me.cbtRegister.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtRegister.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtRegister.Location = New System.Drawing.Point(46, 229)
        Me.cbtRegister.Name = "cbtRegister"
        Me.cbtRegister.Size = New System.Drawing.Size(175, 28)
        Me.cbtRegister.TabIndex = 4
        Me.cbtRegister.Text = "Request License"
        Me.cbtRegister.UseVisualStyleBackColor = False
        '
        'lblDaysLeft
        '
        Me.lblDaysLeft.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDaysLeft.Location = New System.Drawing.Point(33, 34)
        Me.lblDaysLeft.Name = "lblDaysLeft"
        Me.lblDaysLeft.Size = New System.Drawing.Size(414, 192)
        Me.lblDaysLeft.TabIndex = 3
        Me.lblDaysLeft.Text = "There are __ days left in your trial period.  Do you want to continue with your tr" & _
            "ial or request a permanent license?"
        '
        'lblSpecial
        '
        Me.lblSpecial.AutoSize = True
        Me.lblSpecial.Font = New System.Drawing.Font("Arial", 14.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSpecial.ForeColor = System.Drawing.Color.Blue
        Me.lblSpecial.Location = New System.Drawing.Point(34, 120)
        Me.lblSpecial.Margin = New System.Windows.Forms.Padding(0)
        Me.lblSpecial.Name = "lblSpecial"
        Me.lblSpecial.Size = New System.Drawing.Size(293, 23)
        Me.lblSpecial.TabIndex = 6
        Me.lblSpecial.Text = "Special promotional discount!"
        '
        'lblBuyNow
        '
        Me.lblBuyNow.AutoSize = True
        Me.lblBuyNow.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBuyNow.ForeColor = System.Drawing.Color.Blue
        Me.lblBuyNow.Location = New System.Drawing.Point(35, 152)
        Me.lblBuyNow.Margin = New System.Windows.Forms.Padding(0)
        Me.lblBuyNow.Name = "lblBuyNow"
        Me.lblBuyNow.Size = New System.Drawing.Size(315, 19)
        Me.lblBuyNow.TabIndex = 7
        Me.lblBuyNow.Text = "Buy now for $14.95      (50% off list price)"
        '
        'lblExpiration
        '
        Me.lblExpiration.AutoSize = True
        Me.lblExpiration.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExpiration.ForeColor = System.Drawing.Color.Blue
        Me.lblExpiration.Location = New System.Drawing.Point(54, 181)
        Me.lblExpiration.Margin = New System.Windows.Forms.Padding(0)
        Me.lblExpiration.Name = "lblExpiration"
        Me.lblExpiration.Size = New System.Drawing.Size(298, 18)
        Me.lblExpiration.TabIndex = 8
        Me.lblExpiration.Text = "(Offer expires 5 days after download date)"
        '
        'TrialOrRegister
        '
        Me.AcceptButton = Me.cbtRegister
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(464, 288)
        Me.Controls.Add(Me.lblExpiration)
        Me.Controls.Add(Me.lblBuyNow)
        Me.Controls.Add(Me.lblSpecial)
        Me.Controls.Add(Me.cbtContinue)
        Me.Controls.Add(Me.cbtRegister)
        Me.Controls.Add(Me.lblDaysLeft)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "TrialOrRegister"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Register or Continue with Trial?"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cbtContinue As System.Windows.Forms.Button
    Friend WithEvents cbtRegister As System.Windows.Forms.Button
    Friend WithEvents lblDaysLeft As System.Windows.Forms.Label
    Friend WithEvents lblSpecial As System.Windows.Forms.Label
    Friend WithEvents lblBuyNow As System.Windows.Forms.Label
    Friend WithEvents lblExpiration As System.Windows.Forms.Label
End Class
