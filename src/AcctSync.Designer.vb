<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AcctSync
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AcctSync))
        Me.lblInstructions = New System.Windows.Forms.Label
        Me.lblUrl = New System.Windows.Forms.Label
        Me.txbUrl = New System.Windows.Forms.TextBox
        Me.lblID = New System.Windows.Forms.Label
        Me.txbID = New System.Windows.Forms.TextBox
        Me.lblOrg = New System.Windows.Forms.Label
        Me.txbOrg = New System.Windows.Forms.TextBox
        Me.lblRouting = New System.Windows.Forms.Label
        Me.txbRouting = New System.Windows.Forms.TextBox
        Me.lblAccount = New System.Windows.Forms.Label
        Me.txbAccount = New System.Windows.Forms.TextBox
        Me.lblUser = New System.Windows.Forms.Label
        Me.txbUser = New System.Windows.Forms.TextBox
        Me.lblPassword = New System.Windows.Forms.Label
        Me.txbPassword = New System.Windows.Forms.TextBox
        Me.lblPassword2 = New System.Windows.Forms.Label
        Me.txbPassword2 = New System.Windows.Forms.TextBox
        Me.cbtClose = New System.Windows.Forms.Button
        Me.cbtSave = New System.Windows.Forms.Button
        Me.cbtGetFI = New System.Windows.Forms.Button
        Me.lblType = New System.Windows.Forms.Label
        Me.cmbType = New System.Windows.Forms.ComboBox
        Me.lblPswHelp = New System.Windows.Forms.Label
        Me.chbNoPsw = New System.Windows.Forms.CheckBox
        Me.cbtDelete = New System.Windows.Forms.Button
        Me.cbtChangePsw = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblInstructions
        '
        Me.lblInstructions.Location = New System.Drawing.Point(21, 21)
        Me.lblInstructions.Name = "lblInstructions"
        Me.lblInstructions.Size = New System.Drawing.Size(421, 148)
        Me.lblInstructions.TabIndex = 0
        Me.lblInstructions.Text = "Important:  Before 3D Budget can connect directly with your bank, you must confir" & _
            "m that this service is activated at your bank.  The following information is to " & _
            "connect with your bank."
        '
        'lblUrl
        '
        Me.lblUrl.AutoSize = True
        Me.lblUrl.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUrl.Location = New System.Drawing.Point(21, 254)
        Me.lblUrl.Name = "lblUrl"
        Me.lblUrl.Size = New System.Drawing.Size(36, 15)
        Me.lblUrl.TabIndex = 34
        Me.lblUrl.Text = "FI Url"
        '
        'txbUrl
        '
        Me.txbUrl.Location = New System.Drawing.Point(21, 272)
        Me.txbUrl.MaxLength = 250
        Me.txbUrl.Name = "txbUrl"
        Me.txbUrl.Size = New System.Drawing.Size(421, 21)
        Me.txbUrl.TabIndex = 4
        '
        'lblID
        '
        Me.lblID.AutoSize = True
        Me.lblID.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblID.Location = New System.Drawing.Point(21, 211)
        Me.lblID.Name = "lblID"
        Me.lblID.Size = New System.Drawing.Size(32, 15)
        Me.lblID.TabIndex = 36
        Me.lblID.Text = "FI ID"
        '
        'txbID
        '
        Me.txbID.Location = New System.Drawing.Point(21, 229)
        Me.txbID.MaxLength = 50
        Me.txbID.Name = "txbID"
        Me.txbID.Size = New System.Drawing.Size(121, 21)
        Me.txbID.TabIndex = 3
        '
        'lblOrg
        '
        Me.lblOrg.AutoSize = True
        Me.lblOrg.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOrg.Location = New System.Drawing.Point(21, 169)
        Me.lblOrg.Name = "lblOrg"
        Me.lblOrg.Size = New System.Drawing.Size(40, 15)
        Me.lblOrg.TabIndex = 38
        Me.lblOrg.Text = "FI Org"
        '
        'txbOrg
        '
        Me.txbOrg.Location = New System.Drawing.Point(21, 187)
        Me.txbOrg.MaxLength = 50
        Me.txbOrg.Name = "txbOrg"
        Me.txbOrg.Size = New System.Drawing.Size(187, 21)
        Me.txbOrg.TabIndex = 1
        '
        'lblRouting
        '
        Me.lblRouting.AutoSize = True
        Me.lblRouting.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRouting.Location = New System.Drawing.Point(21, 297)
        Me.lblRouting.Name = "lblRouting"
        Me.lblRouting.Size = New System.Drawing.Size(98, 15)
        Me.lblRouting.TabIndex = 40
        Me.lblRouting.Text = "Routing Number"
        '
        'txbRouting
        '
        Me.txbRouting.Location = New System.Drawing.Point(21, 315)
        Me.txbRouting.MaxLength = 50
        Me.txbRouting.Name = "txbRouting"
        Me.txbRouting.Size = New System.Drawing.Size(187, 21)
        Me.txbRouting.TabIndex = 5
        '
        'lblAccount
        '
        Me.lblAccount.AutoSize = True
        Me.lblAccount.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAccount.Location = New System.Drawing.Point(21, 339)
        Me.lblAccount.Name = "lblAccount"
        Me.lblAccount.Size = New System.Drawing.Size(98, 15)
        Me.lblAccount.TabIndex = 42
        Me.lblAccount.Text = "Account Number"
        '
        'txbAccount
        '
        Me.txbAccount.Location = New System.Drawing.Point(21, 357)
        Me.txbAccount.MaxLength = 50
        Me.txbAccount.Name = "txbAccount"
        Me.txbAccount.Size = New System.Drawing.Size(187, 21)
        Me.txbAccount.TabIndex = 6
        '
        'lblUser
        '
        Me.lblUser.AutoSize = True
        Me.lblUser.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUser.Location = New System.Drawing.Point(21, 381)
        Me.lblUser.Name = "lblUser"
        Me.lblUser.Size = New System.Drawing.Size(49, 15)
        Me.lblUser.TabIndex = 44
        Me.lblUser.Text = "User ID"
        '
        'txbUser
        '
        Me.txbUser.Location = New System.Drawing.Point(21, 399)
        Me.txbUser.MaxLength = 50
        Me.txbUser.Name = "txbUser"
        Me.txbUser.Size = New System.Drawing.Size(121, 21)
        Me.txbUser.TabIndex = 8
        '
        'lblPassword
        '
        Me.lblPassword.AutoSize = True
        Me.lblPassword.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPassword.Location = New System.Drawing.Point(21, 424)
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.Size = New System.Drawing.Size(93, 15)
        Me.lblPassword.TabIndex = 46
        Me.lblPassword.Text = "User Password"
        '
        'txbPassword
        '
        Me.txbPassword.Location = New System.Drawing.Point(21, 442)
        Me.txbPassword.MaxLength = 50
        Me.txbPassword.Name = "txbPassword"
        Me.txbPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txbPassword.Size = New System.Drawing.Size(121, 21)
        Me.txbPassword.TabIndex = 9
        '
        'lblPassword2
        '
        Me.lblPassword2.AutoSize = True
        Me.lblPassword2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPassword2.Location = New System.Drawing.Point(169, 424)
        Me.lblPassword2.Name = "lblPassword2"
        Me.lblPassword2.Size = New System.Drawing.Size(42, 15)
        Me.lblPassword2.TabIndex = 48
        Me.lblPassword2.Text = "repeat"
        '
        'txbPassword2
        '
        Me.txbPassword2.Location = New System.Drawing.Point(169, 442)
        Me.txbPassword2.MaxLength = 50
        Me.txbPassword2.Name = "txbPassword2"
        Me.txbPassword2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txbPassword2.Size = New System.Drawing.Size(121, 21)
        Me.txbPassword2.TabIndex = 10
        '
        'cbtClose
        '
        Me.cbtClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cbtClose.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtClose.Location = New System.Drawing.Point(355, 492)
        Me.cbtClose.Name = "cbtClose"
        Me.cbtClose.Size = New System.Drawing.Size(75, 24)
        Me.cbtClose.TabIndex = 21
        Me.cbtClose.Text = "Cancel"
        '
        'cbtSave
        '
        Me.cbtSave.BackColor = System.Drawing.Color.LimeGreen
        Me.cbtSave.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtSave.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtSave.Location = New System.Drawing.Point(153, 492)
        Me.cbtSave.Name = "cbtSave"
        Me.cbtSave.Size = New System.Drawing.Size(75, 24)
        Me.cbtSave.TabIndex = 20
        Me.cbtSave.Text = "OK"
        Me.cbtSave.UseVisualStyleBackColor = False
        '
        'cbtGetFI
        '
        Me.cbtGetFI.Location = New System.Drawing.Point(288, 185)
        Me.cbtGetFI.Name = "cbtGetFI"
        Me.cbtGetFI.Size = New System.Drawing.Size(154, 23)
        Me.cbtGetFI.TabIndex = 2
        Me.cbtGetFI.Text = "Get FI Info From Server"
        Me.cbtGetFI.UseVisualStyleBackColor = True
        '
        'lblType
        '
        Me.lblType.AutoSize = True
        Me.lblType.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblType.Location = New System.Drawing.Point(255, 339)
        Me.lblType.Name = "lblType"
        Me.lblType.Size = New System.Drawing.Size(78, 15)
        Me.lblType.TabIndex = 53
        Me.lblType.Text = "Account Type"
        '
        'cmbType
        '
        Me.cmbType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbType.FormattingEnabled = True
        Me.cmbType.Items.AddRange(New Object() {"Checking", "Savings", "Money Market", "Line of credit"})
        Me.cmbType.Location = New System.Drawing.Point(258, 357)
        Me.cmbType.Name = "cmbType"
        Me.cmbType.Size = New System.Drawing.Size(184, 23)
        Me.cmbType.TabIndex = 7
        '
        'lblPswHelp
        '
        Me.lblPswHelp.AutoSize = True
        Me.lblPswHelp.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblPswHelp.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPswHelp.ForeColor = System.Drawing.Color.Blue
        Me.lblPswHelp.Location = New System.Drawing.Point(123, 424)
        Me.lblPswHelp.Name = "lblPswHelp"
        Me.lblPswHelp.Size = New System.Drawing.Size(19, 19)
        Me.lblPswHelp.TabIndex = 141
        Me.lblPswHelp.Text = "?"
        '
        'chbNoPsw
        '
        Me.chbNoPsw.AutoSize = True
        Me.chbNoPsw.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chbNoPsw.Location = New System.Drawing.Point(25, 464)
        Me.chbNoPsw.Name = "chbNoPsw"
        Me.chbNoPsw.Size = New System.Drawing.Size(131, 18)
        Me.chbNoPsw.TabIndex = 142
        Me.chbNoPsw.TabStop = False
        Me.chbNoPsw.Text = "Don't store password"
        Me.chbNoPsw.UseVisualStyleBackColor = True
        '
        'cbtDelete
        '
        Me.cbtDelete.BackColor = System.Drawing.Color.IndianRed
        Me.cbtDelete.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtDelete.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtDelete.Location = New System.Drawing.Point(254, 492)
        Me.cbtDelete.Name = "cbtDelete"
        Me.cbtDelete.Size = New System.Drawing.Size(75, 24)
        Me.cbtDelete.TabIndex = 143
        Me.cbtDelete.TabStop = False
        Me.cbtDelete.Text = "Delete"
        Me.cbtDelete.UseVisualStyleBackColor = False
        '
        'cbtChangePsw
        '
        Me.cbtChangePsw.Location = New System.Drawing.Point(316, 440)
        Me.cbtChangePsw.Name = "cbtChangePsw"
        Me.cbtChangePsw.Size = New System.Drawing.Size(126, 23)
        Me.cbtChangePsw.TabIndex = 144
        Me.cbtChangePsw.TabStop = False
        Me.cbtChangePsw.Text = "Change Password"
        Me.cbtChangePsw.UseVisualStyleBackColor = True
        '
        'AcctSync
        '
        Me.AcceptButton = Me.cbtSave
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.cbtClose
        Me.ClientSize = New System.Drawing.Size(471, 534)
        Me.Controls.Add(Me.cbtChangePsw)
        Me.Controls.Add(Me.cbtDelete)
        Me.Controls.Add(Me.chbNoPsw)
        Me.Controls.Add(Me.cmbType)
        Me.Controls.Add(Me.lblType)
        Me.Controls.Add(Me.cbtGetFI)
        Me.Controls.Add(Me.cbtClose)
        Me.Controls.Add(Me.cbtSave)
        Me.Controls.Add(Me.lblPassword2)
        Me.Controls.Add(Me.txbPassword2)
        Me.Controls.Add(Me.lblPassword)
        Me.Controls.Add(Me.txbPassword)
        Me.Controls.Add(Me.lblUser)
        Me.Controls.Add(Me.txbUser)
        Me.Controls.Add(Me.lblAccount)
        Me.Controls.Add(Me.txbAccount)
        Me.Controls.Add(Me.lblRouting)
        Me.Controls.Add(Me.txbRouting)
        Me.Controls.Add(Me.lblOrg)
        Me.Controls.Add(Me.txbOrg)
        Me.Controls.Add(Me.lblID)
        Me.Controls.Add(Me.txbID)
        Me.Controls.Add(Me.lblUrl)
        Me.Controls.Add(Me.txbUrl)
        Me.Controls.Add(Me.lblInstructions)
        Me.Controls.Add(Me.lblPswHelp)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AcctSync"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "AutoSync Setup"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblInstructions As System.Windows.Forms.Label
    Friend WithEvents lblUrl As System.Windows.Forms.Label
    Friend WithEvents txbUrl As System.Windows.Forms.TextBox
    Friend WithEvents lblID As System.Windows.Forms.Label
    Friend WithEvents txbID As System.Windows.Forms.TextBox
    Friend WithEvents lblOrg As System.Windows.Forms.Label
    Friend WithEvents txbOrg As System.Windows.Forms.TextBox
    Friend WithEvents lblRouting As System.Windows.Forms.Label
    Friend WithEvents txbRouting As System.Windows.Forms.TextBox
    Friend WithEvents lblAccount As System.Windows.Forms.Label
    Friend WithEvents txbAccount As System.Windows.Forms.TextBox
    Friend WithEvents lblUser As System.Windows.Forms.Label
    Friend WithEvents txbUser As System.Windows.Forms.TextBox
    Friend WithEvents lblPassword As System.Windows.Forms.Label
    Friend WithEvents txbPassword As System.Windows.Forms.TextBox
    Friend WithEvents lblPassword2 As System.Windows.Forms.Label
    Friend WithEvents txbPassword2 As System.Windows.Forms.TextBox
    Friend WithEvents cbtClose As System.Windows.Forms.Button
    Friend WithEvents cbtSave As System.Windows.Forms.Button
    Friend WithEvents cbtGetFI As System.Windows.Forms.Button
    Friend WithEvents lblType As System.Windows.Forms.Label
    Friend WithEvents cmbType As System.Windows.Forms.ComboBox
    Friend WithEvents lblPswHelp As System.Windows.Forms.Label
    Friend WithEvents chbNoPsw As System.Windows.Forms.CheckBox
    Friend WithEvents cbtDelete As System.Windows.Forms.Button
    Friend WithEvents cbtChangePsw As System.Windows.Forms.Button
End Class
