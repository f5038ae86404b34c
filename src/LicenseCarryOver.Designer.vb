<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LicenseCarryOver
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LicenseCarryOver))
        Me.txbNum4 = New System.Windows.Forms.TextBox
        Me.txbNum3 = New System.Windows.Forms.TextBox
        Me.txbNum2 = New System.Windows.Forms.TextBox
        Me.txbNum1 = New System.Windows.Forms.TextBox
        Me.lblDash3 = New System.Windows.Forms.Label
        Me.lblDash2 = New System.Windows.Forms.Label
        Me.lblDash1 = New System.Windows.Forms.Label
        Me.cbtCancel = New System.Windows.Forms.Button
        Me.cbtEnter = New System.Windows.Forms.Button
        Me.lblLicenseNum = New System.Windows.Forms.Label
        Me.lblRegKey = New System.Windows.Forms.Label
        Me.txbRegKey = New System.Windows.Forms.TextBox
        Me.lblInstructions = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'txbNum4
        '
        Me.txbNum4.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txbNum4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txbNum4.Location = New System.Drawing.Point(337, 115)
        Me.txbNum4.MaxLength = 5
        Me.txbNum4.Name = "txbNum4"
        Me.txbNum4.Size = New System.Drawing.Size(64, 22)
        Me.txbNum4.TabIndex = 5
        '
        'txbNum3
        '
        Me.txbNum3.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txbNum3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txbNum3.Location = New System.Drawing.Point(257, 115)
        Me.txbNum3.MaxLength = 5
        Me.txbNum3.Name = "txbNum3"
        Me.txbNum3.Size = New System.Drawing.Size(64, 22)
        Me.txbNum3.TabIndex = 4
        '
        'txbNum2
        '
        Me.txbNum2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txbNum2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txbNum2.Location = New System.Drawing.Point(177, 115)
        Me.txbNum2.MaxLength = 5
        Me.txbNum2.Name = "txbNum2"
        Me.txbNum2.Size = New System.Drawing.Size(64, 22)
        Me.txbNum2.TabIndex = 3
        '
        'txbNum1
        '
        Me.txbNum1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txbNum1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txbNum1.Location = New System.Drawing.Point(97, 115)
        Me.txbNum1.MaxLength = 5
        Me.txbNum1.Name = "txbNum1"
        Me.txbNum1.Size = New System.Drawing.Size(64, 22)
        Me.txbNum1.TabIndex = 2
        '
        'lblDash3
        '
        Me.lblDash3.AutoSize = True
        Me.lblDash3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDash3.Location = New System.Drawing.Point(324, 115)
        Me.lblDash3.Name = "lblDash3"
        Me.lblDash3.Size = New System.Drawing.Size(12, 16)
        Me.lblDash3.TabIndex = 32
        Me.lblDash3.Text = "-"
        '
        'lblDash2
        '
        Me.lblDash2.AutoSize = True
        Me.lblDash2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDash2.Location = New System.Drawing.Point(244, 115)
        Me.lblDash2.Name = "lblDash2"
        Me.lblDash2.Size = New System.Drawing.Size(12, 16)
        Me.lblDash2.TabIndex = 31
        Me.lblDash2.Text = "-"
        '
        'lblDash1
        '
        Me.lblDash1.AutoSize = True
        Me.lblDash1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDash1.Location = New System.Drawing.Point(164, 115)
        Me.lblDash1.Name = "lblDash1"
        Me.lblDash1.Size = New System.Drawing.Size(12, 16)
        Me.lblDash1.TabIndex = 30
        Me.lblDash1.Text = "-"
        '
        'cbtCancel
        '
        Me.cbtCancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cbtCancel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtCancel.Location = New System.Drawing.Point(313, 153)
        Me.cbtCancel.Name = "cbtCancel"
        Me.cbtCancel.Size = New System.Drawing.Size(75, 24)
        Me.cbtCancel.TabIndex = 7
        Me.cbtCancel.Text = "Cancel"
        '
        'cbtEnter
        '
        Me.cbtEnter.BackColor = System.Drawing.Color.LimeGreen
        Me.cbtEnter.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtEnter.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtEnter.Location = New System.Drawing.Point(209, 153)
        Me.cbtEnter.Name = "cbtEnter"
        Me.cbtEnter.Size = New System.Drawing.Size(75, 24)
        Me.cbtEnter.TabIndex = 6
        Me.cbtEnter.Text = "Enter"
        Me.cbtEnter.UseVisualStyleBackColor = False
        '
        'lblLicenseNum
        '
        Me.lblLicenseNum.AutoSize = True
        Me.lblLicenseNum.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLicenseNum.Location = New System.Drawing.Point(31, 117)
        Me.lblLicenseNum.Name = "lblLicenseNum"
        Me.lblLicenseNum.Size = New System.Drawing.Size(64, 16)
        Me.lblLicenseNum.TabIndex = 24
        Me.lblLicenseNum.Text = "License #"
        '
        'lblRegKey
        '
        Me.lblRegKey.AutoSize = True
        Me.lblRegKey.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRegKey.Location = New System.Drawing.Point(31, 80)
        Me.lblRegKey.Name = "lblRegKey"
        Me.lblRegKey.Size = New System.Drawing.Size(104, 16)
        Me.lblRegKey.TabIndex = 33
        Me.lblRegKey.Text = "Registration Key"
        '
        'txbRegKey
        '
        Me.txbRegKey.Location = New System.Drawing.Point(141, 78)
        Me.txbRegKey.Name = "txbRegKey"
        Me.txbRegKey.Size = New System.Drawing.Size(70, 21)
        Me.txbRegKey.TabIndex = 1
        '
        'lblInstructions
        '
        Me.lblInstructions.Location = New System.Drawing.Point(31, 19)
        Me.lblInstructions.Name = "lblInstructions"
        Me.lblInstructions.Size = New System.Drawing.Size(384, 50)
        Me.lblInstructions.TabIndex = 35
        Me.lblInstructions.Text = "Enter the registration key and license from your existing licensed version of 3D " & _
            "Budget (on your other computer).  They can be found in the About screen at Help->" & _
            "About 3DBudget."
        '
        'LicenseCarryOver
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(442, 200)
        Me.Controls.Add(Me.lblInstructions)
        Me.Controls.Add(Me.txbRegKey)
        Me.Controls.Add(Me.lblRegKey)
        Me.Controls.Add(Me.txbNum4)
        Me.Controls.Add(Me.txbNum3)
        Me.Controls.Add(Me.txbNum2)
        Me.Controls.Add(Me.txbNum1)
        Me.Controls.Add(Me.lblDash3)
        Me.Controls.Add(Me.lblDash2)
        Me.Controls.Add(Me.lblDash1)
        Me.Controls.Add(Me.cbtCancel)
        Me.Controls.Add(Me.cbtEnter)
        Me.Controls.Add(Me.lblLicenseNum)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "LicenseCarryOver"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Copy Existing License"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txbNum4 As System.Windows.Forms.TextBox
    Friend WithEvents txbNum3 As System.Windows.Forms.TextBox
    Friend WithEvents txbNum2 As System.Windows.Forms.TextBox
    Friend WithEvents txbNum1 As System.Windows.Forms.TextBox
    Friend WithEvents lblDash3 As System.Windows.Forms.Label
    Friend WithEvents lblDash2 As System.Windows.Forms.Label
    Friend WithEvents lblDash1 As System.Windows.Forms.Label
    Friend WithEvents cbtCancel As System.Windows.Forms.Button
    Friend WithEvents cbtEnter As System.Windows.Forms.Button
    Friend WithEvents lblLicenseNum As System.Windows.Forms.Label
    Friend WithEvents lblRegKey As System.Windows.Forms.Label
    Friend WithEvents txbRegKey As System.Windows.Forms.TextBox
    Friend WithEvents lblInstructions As System.Windows.Forms.Label
End Class
