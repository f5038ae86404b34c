<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LicenseEntry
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LicenseEntry))
        Me.lblVCode = New System.Windows.Forms.Label
        Me.lblYourValidation = New System.Windows.Forms.Label
        Me.cbtCancel = New System.Windows.Forms.Button
        Me.cbtEnter = New System.Windows.Forms.Button
        Me.lblDash3 = New System.Windows.Forms.Label
        Me.lblDash2 = New System.Windows.Forms.Label
        Me.lblDash1 = New System.Windows.Forms.Label
        Me.txbNum4 = New System.Windows.Forms.TextBox
        Me.txbNum3 = New System.Windows.Forms.TextBox
        Me.txbNum2 = New System.Windows.Forms.TextBox
        Me.txbNum1 = New System.Windows.Forms.TextBox
        Me.lblLicenseNum = New System.Windows.Forms.Label
        Me.cbtToWeb = New System.Windows.Forms.Button
        Me.lblPromoCode = New System.Windows.Forms.Label
        Me.lblYourPromotion = New System.Windows.Forms.Label
        Me.cbtCopyLicense = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblVCode
        '
        Me.lblVCode.AutoSize = True
        Me.lblVCode.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVCode.ForeColor = System.Drawing.Color.Blue
        Me.lblVCode.Location = New System.Drawing.Point(280, 20)
        Me.lblVCode.Name = "lblVCode"
        Me.lblVCode.Size = New System.Drawing.Size(36, 16)
        Me.lblVCode.TabIndex = 24
        Me.lblVCode.Text = "xxxx"
        '
        'lblYourValidation
        '
        Me.lblYourValidation.AutoSize = True
        Me.lblYourValidation.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblYourValidation.Location = New System.Drawing.Point(68, 20)
        Me.lblYourValidation.Name = "lblYourValidation"
        Me.lblYourValidation.Size = New System.Drawing.Size(204, 16)
        Me.lblYourValidation.TabIndex = 23
        Me.lblYourValidation.Text = "Your product registration key is ..."
        '
        'cbtCancel
        '
        Me.cbtCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cbtCancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cbtCancel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtCancel.Location = New System.Drawing.Point(318, 174)
        Me.cbtCancel.Name = "cbtCancel"
        Me.cbtCancel.Size = New System.Drawing.Size(75, 24)
        Me.cbtCancel.TabIndex = 19
        Me.cbtCancel.Text = "Cancel"
        '
        'cbtEnter
        '
        Me.cbtEnter.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cbtEnter.BackColor = System.Drawing.Color.LimeGreen
        Me.cbtEnter.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtEnter.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtEnter.Location = New System.Drawing.Point(214, 174)
        Me.cbtEnter.Name = "cbtEnter"
        Me.cbtEnter.Size = New System.Drawing.Size(75, 24)
        Me.cbtEnter.TabIndex = 18
        Me.cbtEnter.Text = "Enter"
        Me.cbtEnter.UseVisualStyleBackColor = False
        '
        'lblDash3
        '
        Me.lblDash3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblDash3.AutoSize = True
        Me.lblDash3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDash3.Location = New System.Drawing.Point(329, 136)
        Me.lblDash3.Name = "lblDash3"
        Me.lblDash3.Size = New System.Drawing.Size(12, 16)
        Me.lblDash3.TabIndex = 22
        Me.lblDash3.Text = "-"
        '
        'lblDash2
        '
        Me.lblDash2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblDash2.AutoSize = True
        Me.lblDash2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDash2.Location = New System.Drawing.Point(249, 136)
        Me.lblDash2.Name = "lblDash2"
        Me.lblDash2.Size = New System.Drawing.Size(12, 16)
        Me.lblDash2.TabIndex = 21
        Me.lblDash2.Text = "-"
        '
        'lblDash1
        '
        Me.lblDash1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblDash1.AutoSize = True
        Me.lblDash1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDash1.Location = New System.Drawing.Point(169, 136)
        Me.lblDash1.Name = "lblDash1"
        Me.lblDash1.Size = New System.Drawing.Size(12, 16)
        Me.lblDash1.TabIndex = 20
        Me.lblDash1.Text = "-"
        '
        'txbNum4
        '
        Me.txbNum4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txbNum4.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txbNum4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txbNum4.Location = New System.Drawing.Point(342, 136)
        Me.txbNum4.MaxLength = 5
        Me.txbNum4.Name = "txbNum4"
        Me.txbNum4.Size = New System.Drawing.Size(64, 22)
        Me.txbNum4.TabIndex = 17
        '
        'txbNum3
        '
        Me.txbNum3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txbNum3.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txbNum3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txbNum3.Location = New System.Drawing.Point(262, 136)
        Me.txbNum3.MaxLength = 5
        Me.txbNum3.Name = "txbNum3"
        Me.txbNum3.Size = New System.Drawing.Size(64, 22)
        Me.txbNum3.TabIndex = 16
        '
        'txbNum2
        '
        Me.txbNum2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txbNum2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txbNum2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txbNum2.Location = New System.Drawing.Point(182, 136)
        Me.txbNum2.MaxLength = 5
        Me.txbNum2.Name = "txbNum2"
        Me.txbNum2.Size = New System.Drawing.Size(64, 22)
        Me.txbNum2.TabIndex = 15
        '
        'txbNum1
        '
        Me.txbNum1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txbNum1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txbNum1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txbNum1.Location = New System.Drawing.Point(102, 136)
        Me.txbNum1.MaxLength = 5
        Me.txbNum1.Name = "txbNum1"
        Me.txbNum1.Size = New System.Drawing.Size(64, 22)
        Me.txbNum1.TabIndex = 13
        '
        'lblLicenseNum
        '
        Me.lblLicenseNum.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblLicenseNum.AutoSize = True
        Me.lblLicenseNum.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLicenseNum.Location = New System.Drawing.Point(36, 138)
        Me.lblLicenseNum.Name = "lblLicenseNum"
        Me.lblLicenseNum.Size = New System.Drawing.Size(64, 16)
        Me.lblLicenseNum.TabIndex = 14
        Me.lblLicenseNum.Text = "License #"
        '
        'cbtToWeb
        '
        Me.cbtToWeb.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cbtToWeb.BackColor = System.Drawing.Color.CornflowerBlue
        Me.cbtToWeb.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtToWeb.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtToWeb.Location = New System.Drawing.Point(24, 78)
        Me.cbtToWeb.Name = "cbtToWeb"
        Me.cbtToWeb.Size = New System.Drawing.Size(394, 33)
        Me.cbtToWeb.TabIndex = 12
        Me.cbtToWeb.Text = "Click to launch the website and request a user license"
        Me.cbtToWeb.UseVisualStyleBackColor = False
        '
        'lblPromoCode
        '
        Me.lblPromoCode.AutoSize = True
        Me.lblPromoCode.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPromoCode.ForeColor = System.Drawing.Color.Blue
        Me.lblPromoCode.Location = New System.Drawing.Point(280, 48)
        Me.lblPromoCode.Name = "lblPromoCode"
        Me.lblPromoCode.Size = New System.Drawing.Size(36, 16)
        Me.lblPromoCode.TabIndex = 27
        Me.lblPromoCode.Text = "xxxx"
        '
        'lblYourPromotion
        '
        Me.lblYourPromotion.AutoSize = True
        Me.lblYourPromotion.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblYourPromotion.Location = New System.Drawing.Point(68, 48)
        Me.lblYourPromotion.Name = "lblYourPromotion"
        Me.lblYourPromotion.Size = New System.Drawing.Size(202, 16)
        Me.lblYourPromotion.TabIndex = 26
        Me.lblYourPromotion.Text = "Your special promotion code is ..."
        '
        'cbtCopyLicense
        '
        Me.cbtCopyLicense.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cbtCopyLicense.BackColor = System.Drawing.Color.DarkGray
        Me.cbtCopyLicense.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtCopyLicense.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtCopyLicense.Location = New System.Drawing.Point(82, 214)
        Me.cbtCopyLicense.Name = "cbtCopyLicense"
        Me.cbtCopyLicense.Size = New System.Drawing.Size(274, 25)
        Me.cbtCopyLicense.TabIndex = 28
        Me.cbtCopyLicense.Text = "Click here to use an existing license"
        Me.cbtCopyLicense.UseVisualStyleBackColor = False
        '
        'LicenseEntry
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(442, 257)
        Me.Controls.Add(Me.cbtCopyLicense)
        Me.Controls.Add(Me.txbNum4)
        Me.Controls.Add(Me.txbNum3)
        Me.Controls.Add(Me.txbNum2)
        Me.Controls.Add(Me.txbNum1)
        Me.Controls.Add(Me.lblDash3)
        Me.Controls.Add(Me.lblDash2)
        Me.Controls.Add(Me.lblDash1)
        Me.Controls.Add(Me.lblPromoCode)
        Me.Controls.Add(Me.lblYourPromotion)
        Me.Controls.Add(Me.lblVCode)
        Me.Controls.Add(Me.lblYourValidation)
        Me.Controls.Add(Me.cbtCancel)
        Me.Controls.Add(Me.cbtEnter)
        Me.Controls.Add(Me.lblLicenseNum)
        Me.Controls.Add(Me.cbtToWeb)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "LicenseEntry"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "License Entry"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblVCode As System.Windows.Forms.Label
    Friend WithEvents lblYourValidation As System.Windows.Forms.Label
    Friend WithEvents cbtCancel As System.Windows.Forms.Button
    Friend WithEvents cbtEnter As System.Windows.Forms.Button
    Friend WithEvents lblDash3 As System.Windows.Forms.Label
    Friend WithEvents lblDash2 As System.Windows.Forms.Label
    Friend WithEvents lblDash1 As System.Windows.Forms.Label
    Friend WithEvents txbNum4 As System.Windows.Forms.TextBox
    Friend WithEvents txbNum3 As System.Windows.Forms.TextBox
    Friend WithEvents txbNum2 As System.Windows.Forms.TextBox
    Friend WithEvents txbNum1 As System.Windows.Forms.TextBox
    Friend WithEvents lblLicenseNum As System.Windows.Forms.Label
    Friend WithEvents cbtToWeb As System.Windows.Forms.Button
    Friend WithEvents lblPromoCode As System.Windows.Forms.Label
    Friend WithEvents lblYourPromotion As System.Windows.Forms.Label
    Friend WithEvents cbtCopyLicense As System.Windows.Forms.Button
End Class
