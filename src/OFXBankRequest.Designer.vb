<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OFXBankRequest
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(OFXBankRequest))
        Me.cbtCancel = New System.Windows.Forms.Button
        Me.cbtSend = New System.Windows.Forms.Button
        Me.lblInstructions = New System.Windows.Forms.Label
        Me.lblBankName = New System.Windows.Forms.Label
        Me.txbBankName = New System.Windows.Forms.TextBox
        Me.txbState = New System.Windows.Forms.TextBox
        Me.lblState = New System.Windows.Forms.Label
        Me.txbOther = New System.Windows.Forms.TextBox
        Me.lblOther = New System.Windows.Forms.Label
        Me.txbEmail = New System.Windows.Forms.TextBox
        Me.lblEmail = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'cbtCancel
        '
        Me.cbtCancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cbtCancel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtCancel.Location = New System.Drawing.Point(223, 289)
        Me.cbtCancel.Name = "cbtCancel"
        Me.cbtCancel.Size = New System.Drawing.Size(75, 24)
        Me.cbtCancel.TabIndex = 28
        Me.cbtCancel.Text = "Cancel"
        '
        'cbtSend
        '
        Me.cbtSend.BackColor = System.Drawing.Color.LimeGreen
        Me.cbtSend.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtSend.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtSend.Location = New System.Drawing.Point(110, 289)
        Me.cbtSend.Name = "cbtSend"
        Me.cbtSend.Size = New System.Drawing.Size(75, 24)
        Me.cbtSend.TabIndex = 27
        Me.cbtSend.Text = "Send"
        Me.cbtSend.UseVisualStyleBackColor = False
        '
        'lblInstructions
        '
        Me.lblInstructions.Location = New System.Drawing.Point(22, 28)
        Me.lblInstructions.Name = "lblInstructions"
        Me.lblInstructions.Size = New System.Drawing.Size(285, 59)
        Me.lblInstructions.TabIndex = 29
        Me.lblInstructions.Text = "Please describe the bank you are looking for, so we can contact them and request " & _
            "their connection information."
        '
        'lblBankName
        '
        Me.lblBankName.AutoSize = True
        Me.lblBankName.Location = New System.Drawing.Point(22, 87)
        Me.lblBankName.Name = "lblBankName"
        Me.lblBankName.Size = New System.Drawing.Size(105, 15)
        Me.lblBankName.TabIndex = 30
        Me.lblBankName.Text = "Full name of bank"
        '
        'txbBankName
        '
        Me.txbBankName.Location = New System.Drawing.Point(25, 105)
        Me.txbBankName.Name = "txbBankName"
        Me.txbBankName.Size = New System.Drawing.Size(273, 21)
        Me.txbBankName.TabIndex = 1
        '
        'txbState
        '
        Me.txbState.Location = New System.Drawing.Point(25, 152)
        Me.txbState.Name = "txbState"
        Me.txbState.Size = New System.Drawing.Size(160, 21)
        Me.txbState.TabIndex = 2
        '
        'lblState
        '
        Me.lblState.AutoSize = True
        Me.lblState.Location = New System.Drawing.Point(22, 134)
        Me.lblState.Name = "lblState"
        Me.lblState.Size = New System.Drawing.Size(225, 15)
        Me.lblState.TabIndex = 32
        Me.lblState.Text = "State where your bank branch is located"
        '
        'txbOther
        '
        Me.txbOther.Location = New System.Drawing.Point(25, 199)
        Me.txbOther.Name = "txbOther"
        Me.txbOther.Size = New System.Drawing.Size(273, 21)
        Me.txbOther.TabIndex = 3
        '
        'lblOther
        '
        Me.lblOther.AutoSize = True
        Me.lblOther.Location = New System.Drawing.Point(22, 181)
        Me.lblOther.Name = "lblOther"
        Me.lblOther.Size = New System.Drawing.Size(71, 15)
        Me.lblOther.TabIndex = 34
        Me.lblOther.Text = "Other notes"
        '
        'txbEmail
        '
        Me.txbEmail.Location = New System.Drawing.Point(25, 245)
        Me.txbEmail.Name = "txbEmail"
        Me.txbEmail.Size = New System.Drawing.Size(273, 21)
        Me.txbEmail.TabIndex = 4
        '
        'lblEmail
        '
        Me.lblEmail.AutoSize = True
        Me.lblEmail.Location = New System.Drawing.Point(22, 227)
        Me.lblEmail.Name = "lblEmail"
        Me.lblEmail.Size = New System.Drawing.Size(118, 15)
        Me.lblEmail.TabIndex = 36
        Me.lblEmail.Text = "Your e-mail address"
        '
        'OFXBankRequest
        '
        Me.AcceptButton = Me.cbtSend
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.cbtCancel
        Me.ClientSize = New System.Drawing.Size(331, 337)
        Me.Controls.Add(Me.txbEmail)
        Me.Controls.Add(Me.lblEmail)
        Me.Controls.Add(Me.txbOther)
        Me.Controls.Add(Me.lblOther)
        Me.Controls.Add(Me.txbState)
        Me.Controls.Add(Me.lblState)
        Me.Controls.Add(Me.txbBankName)
        Me.Controls.Add(Me.lblBankName)
        Me.Controls.Add(Me.lblInstructions)
        Me.Controls.Add(Me.cbtCancel)
        Me.Controls.Add(Me.cbtSend)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "OFXBankRequest"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Report a missing bank"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cbtCancel As System.Windows.Forms.Button
    Friend WithEvents cbtSend As System.Windows.Forms.Button
    Friend WithEvents lblInstructions As System.Windows.Forms.Label
    Friend WithEvents lblBankName As System.Windows.Forms.Label
    Friend WithEvents txbBankName As System.Windows.Forms.TextBox
    Friend WithEvents txbState As System.Windows.Forms.TextBox
    Friend WithEvents lblState As System.Windows.Forms.Label
    Friend WithEvents txbOther As System.Windows.Forms.TextBox
    Friend WithEvents lblOther As System.Windows.Forms.Label
    Friend WithEvents txbEmail As System.Windows.Forms.TextBox
    Friend WithEvents lblEmail As System.Windows.Forms.Label
End Class
