<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AcctChange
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AcctChange))
        Me.chbArchived = New System.Windows.Forms.CheckBox
        Me.txbAcctType = New System.Windows.Forms.TextBox
        Me.txbAcctNotes = New System.Windows.Forms.TextBox
        Me.txbAcctNum = New System.Windows.Forms.TextBox
        Me.txbAcctName = New System.Windows.Forms.TextBox
        Me.lblAcctType = New System.Windows.Forms.Label
        Me.cbtClose = New System.Windows.Forms.Button
        Me.cbtSave = New System.Windows.Forms.Button
        Me.chbPreferred = New System.Windows.Forms.CheckBox
        Me.lblNotes = New System.Windows.Forms.Label
        Me.lblAcctNum = New System.Windows.Forms.Label
        Me.lblAcctName = New System.Windows.Forms.Label
        Me.cbtAutoSync = New System.Windows.Forms.Button
        Me.txbLowBalance = New System.Windows.Forms.TextBox
        Me.lblLowBalance = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'chbArchived
        '
        Me.chbArchived.AutoSize = True
        Me.chbArchived.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chbArchived.Location = New System.Drawing.Point(340, 36)
        Me.chbArchived.Name = "chbArchived"
        Me.chbArchived.Size = New System.Drawing.Size(72, 19)
        Me.chbArchived.TabIndex = 50
        Me.chbArchived.TabStop = False
        Me.chbArchived.Text = "Archived"
        '
        'txbAcctType
        '
        Me.txbAcctType.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txbAcctType.Location = New System.Drawing.Point(36, 34)
        Me.txbAcctType.Name = "txbAcctType"
        Me.txbAcctType.ReadOnly = True
        Me.txbAcctType.Size = New System.Drawing.Size(256, 21)
        Me.txbAcctType.TabIndex = 48
        Me.txbAcctType.TabStop = False
        '
        'txbAcctNotes
        '
        Me.txbAcctNotes.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txbAcctNotes.Location = New System.Drawing.Point(36, 178)
        Me.txbAcctNotes.MaxLength = 250
        Me.txbAcctNotes.Multiline = True
        Me.txbAcctNotes.Name = "txbAcctNotes"
        Me.txbAcctNotes.Size = New System.Drawing.Size(464, 48)
        Me.txbAcctNotes.TabIndex = 4
        '
        'txbAcctNum
        '
        Me.txbAcctNum.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txbAcctNum.Location = New System.Drawing.Point(36, 130)
        Me.txbAcctNum.MaxLength = 50
        Me.txbAcctNum.Name = "txbAcctNum"
        Me.txbAcctNum.Size = New System.Drawing.Size(256, 21)
        Me.txbAcctNum.TabIndex = 2
        '
        'txbAcctName
        '
        Me.txbAcctName.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txbAcctName.Location = New System.Drawing.Point(36, 82)
        Me.txbAcctName.MaxLength = 50
        Me.txbAcctName.Name = "txbAcctName"
        Me.txbAcctName.Size = New System.Drawing.Size(256, 21)
        Me.txbAcctName.TabIndex = 1
        '
        'lblAcctType
        '
        Me.lblAcctType.AutoSize = True
        Me.lblAcctType.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAcctType.Location = New System.Drawing.Point(36, 17)
        Me.lblAcctType.Name = "lblAcctType"
        Me.lblAcctType.Size = New System.Drawing.Size(78, 15)
        Me.lblAcctType.TabIndex = 49
        Me.lblAcctType.Text = "Account Type"
        '
        'cbtClose
        '
        Me.cbtClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cbtClose.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtClose.Location = New System.Drawing.Point(425, 249)
        Me.cbtClose.Name = "cbtClose"
        Me.cbtClose.Size = New System.Drawing.Size(75, 24)
        Me.cbtClose.TabIndex = 7
        Me.cbtClose.Text = "Cancel"
        '
        'cbtSave
        '
        Me.cbtSave.BackColor = System.Drawing.Color.LimeGreen
        Me.cbtSave.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtSave.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtSave.Location = New System.Drawing.Point(305, 249)
        Me.cbtSave.Name = "cbtSave"
        Me.cbtSave.Size = New System.Drawing.Size(75, 24)
        Me.cbtSave.TabIndex = 6
        Me.cbtSave.Text = "Save"
        Me.cbtSave.UseVisualStyleBackColor = False
        '
        'chbPreferred
        '
        Me.chbPreferred.AutoSize = True
        Me.chbPreferred.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chbPreferred.Location = New System.Drawing.Point(340, 82)
        Me.chbPreferred.Name = "chbPreferred"
        Me.chbPreferred.Size = New System.Drawing.Size(77, 19)
        Me.chbPreferred.TabIndex = 44
        Me.chbPreferred.TabStop = False
        Me.chbPreferred.Text = "Preferred"
        '
        'lblNotes
        '
        Me.lblNotes.AutoSize = True
        Me.lblNotes.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNotes.Location = New System.Drawing.Point(36, 161)
        Me.lblNotes.Name = "lblNotes"
        Me.lblNotes.Size = New System.Drawing.Size(95, 15)
        Me.lblNotes.TabIndex = 47
        Me.lblNotes.Text = "Notes (optional)"
        '
        'lblAcctNum
        '
        Me.lblAcctNum.AutoSize = True
        Me.lblAcctNum.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAcctNum.Location = New System.Drawing.Point(36, 113)
        Me.lblAcctNum.Name = "lblAcctNum"
        Me.lblAcctNum.Size = New System.Drawing.Size(153, 15)
        Me.lblAcctNum.TabIndex = 46
        Me.lblAcctNum.Text = "Account Number (optional)"
        '
        'lblAcctName
        '
        Me.lblAcctName.AutoSize = True
        Me.lblAcctName.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAcctName.Location = New System.Drawing.Point(36, 65)
        Me.lblAcctName.Name = "lblAcctName"
        Me.lblAcctName.Size = New System.Drawing.Size(87, 15)
        Me.lblAcctName.TabIndex = 45
        Me.lblAcctName.Text = "Account Name"
        '
        'cbtAutoSync
        '
        Me.cbtAutoSync.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtAutoSync.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtAutoSync.Location = New System.Drawing.Point(39, 249)
        Me.cbtAutoSync.Name = "cbtAutoSync"
        Me.cbtAutoSync.Size = New System.Drawing.Size(150, 24)
        Me.cbtAutoSync.TabIndex = 5
        Me.cbtAutoSync.Text = "Add AutoSync"
        Me.cbtAutoSync.Visible = True
        '
        'txbLowBalance
        '
        Me.txbLowBalance.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txbLowBalance.Location = New System.Drawing.Point(326, 130)
        Me.txbLowBalance.MaxLength = 50
        Me.txbLowBalance.Name = "txbLowBalance"
        Me.txbLowBalance.Size = New System.Drawing.Size(120, 21)
        Me.txbLowBalance.TabIndex = 3
        '
        'lblLowBalance
        '
        Me.lblLowBalance.AutoSize = True
        Me.lblLowBalance.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLowBalance.Location = New System.Drawing.Point(326, 113)
        Me.lblLowBalance.Name = "lblLowBalance"
        Me.lblLowBalance.Size = New System.Drawing.Size(159, 15)
        Me.lblLowBalance.TabIndex = 57
        Me.lblLowBalance.Text = "Low Balance Alert (optional)"
        '
        'AcctChange
        '
        Me.AcceptButton = Me.cbtSave
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.cbtClose
        Me.ClientSize = New System.Drawing.Size(536, 297)
        Me.Controls.Add(Me.cbtAutoSync)
        Me.Controls.Add(Me.txbLowBalance)
        Me.Controls.Add(Me.lblLowBalance)
        Me.Controls.Add(Me.chbArchived)
        Me.Controls.Add(Me.txbAcctType)
        Me.Controls.Add(Me.txbAcctNotes)
        Me.Controls.Add(Me.txbAcctNum)
        Me.Controls.Add(Me.txbAcctName)
        Me.Controls.Add(Me.lblAcctType)
        Me.Controls.Add(Me.cbtClose)
        Me.Controls.Add(Me.cbtSave)
        Me.Controls.Add(Me.chbPreferred)
        Me.Controls.Add(Me.lblNotes)
        Me.Controls.Add(Me.lblAcctNum)
        Me.Controls.Add(Me.lblAcctName)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AcctChange"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Edit Account"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chbArchived As System.Windows.Forms.CheckBox
    Friend WithEvents txbAcctType As System.Windows.Forms.TextBox
    Friend WithEvents txbAcctNotes As System.Windows.Forms.TextBox
    Friend WithEvents txbAcctNum As System.Windows.Forms.TextBox
    Friend WithEvents txbAcctName As System.Windows.Forms.TextBox
    Friend WithEvents lblAcctType As System.Windows.Forms.Label
    Friend WithEvents cbtClose As System.Windows.Forms.Button
    Friend WithEvents cbtSave As System.Windows.Forms.Button
    Friend WithEvents chbPreferred As System.Windows.Forms.CheckBox
    Friend WithEvents lblNotes As System.Windows.Forms.Label
    Friend WithEvents lblAcctNum As System.Windows.Forms.Label
    Friend WithEvents lblAcctName As System.Windows.Forms.Label
    Friend WithEvents cbtAutoSync As System.Windows.Forms.Button
    Friend WithEvents txbLowBalance As System.Windows.Forms.TextBox
    Friend WithEvents lblLowBalance As System.Windows.Forms.Label

End Class
