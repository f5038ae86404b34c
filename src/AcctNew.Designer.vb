<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class AcctNew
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AcctNew))
        Me.cbtClose = New System.Windows.Forms.Button
        Me.cbtSave = New System.Windows.Forms.Button
        Me.chbPreferred = New System.Windows.Forms.CheckBox
        Me.lblNotes = New System.Windows.Forms.Label
        Me.txbAcctNotes = New System.Windows.Forms.TextBox
        Me.rbtCredit = New System.Windows.Forms.RadioButton
        Me.rbtChecking = New System.Windows.Forms.RadioButton
        Me.lblAcctNum = New System.Windows.Forms.Label
        Me.txbAcctNum = New System.Windows.Forms.TextBox
        Me.lblAcctName = New System.Windows.Forms.Label
        Me.txbAcctName = New System.Windows.Forms.TextBox
        Me.grbAcctType = New System.Windows.Forms.GroupBox
        Me.cbtAutoSync = New System.Windows.Forms.Button
        Me.txbLowBalance = New System.Windows.Forms.TextBox
        Me.lblLowBalance = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'cbtClose
        '
        Me.cbtClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cbtClose.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtClose.Location = New System.Drawing.Point(425, 254)
        Me.cbtClose.Name = "cbtClose"
        Me.cbtClose.Size = New System.Drawing.Size(75, 24)
        Me.cbtClose.TabIndex = 8
        Me.cbtClose.Text = "Cancel"
        Me.cbtClose.UseVisualStyleBackColor = False
        '
        'cbtSave
        '
        Me.cbtSave.BackColor = System.Drawing.Color.LimeGreen
        Me.cbtSave.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtSave.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtSave.Location = New System.Drawing.Point(305, 254)
        Me.cbtSave.Name = "cbtSave"
        Me.cbtSave.Size = New System.Drawing.Size(75, 24)
        Me.cbtSave.TabIndex = 7
        Me.cbtSave.Text = "Save"
        Me.cbtSave.UseVisualStyleBackColor = False
        '
        'chbPreferred
        '
        Me.chbPreferred.AutoSize = True
        Me.chbPreferred.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chbPreferred.Location = New System.Drawing.Point(340, 85)
        Me.chbPreferred.Name = "chbPreferred"
        Me.chbPreferred.Size = New System.Drawing.Size(77, 19)
        Me.chbPreferred.TabIndex = 31
        Me.chbPreferred.TabStop = False
        Me.chbPreferred.Text = "Preferred"
        '
        'lblNotes
        '
        Me.lblNotes.AutoSize = True
        Me.lblNotes.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNotes.Location = New System.Drawing.Point(36, 163)
        Me.lblNotes.Name = "lblNotes"
        Me.lblNotes.Size = New System.Drawing.Size(95, 15)
        Me.lblNotes.TabIndex = 34
        Me.lblNotes.Text = "Notes (optional)"
        '
        'txbAcctNotes
        '
        Me.txbAcctNotes.Location = New System.Drawing.Point(36, 181)
        Me.txbAcctNotes.MaxLength = 250
        Me.txbAcctNotes.Multiline = True
        Me.txbAcctNotes.Name = "txbAcctNotes"
        Me.txbAcctNotes.Size = New System.Drawing.Size(464, 48)
        Me.txbAcctNotes.TabIndex = 5
        '
        'rbtCredit
        '
        Me.rbtCredit.AutoSize = True
        Me.rbtCredit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbtCredit.Location = New System.Drawing.Point(212, 29)
        Me.rbtCredit.Name = "rbtCredit"
        Me.rbtCredit.Size = New System.Drawing.Size(58, 19)
        Me.rbtCredit.TabIndex = 30
        Me.rbtCredit.Text = "Credit"
        '
        'rbtChecking
        '
        Me.rbtChecking.AutoSize = True
        Me.rbtChecking.Checked = True
        Me.rbtChecking.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbtChecking.Location = New System.Drawing.Point(68, 29)
        Me.rbtChecking.Name = "rbtChecking"
        Me.rbtChecking.Size = New System.Drawing.Size(77, 19)
        Me.rbtChecking.TabIndex = 1
        Me.rbtChecking.TabStop = True
        Me.rbtChecking.Text = "Checking"
        '
        'lblAcctNum
        '
        Me.lblAcctNum.AutoSize = True
        Me.lblAcctNum.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAcctNum.Location = New System.Drawing.Point(36, 115)
        Me.lblAcctNum.Name = "lblAcctNum"
        Me.lblAcctNum.Size = New System.Drawing.Size(153, 15)
        Me.lblAcctNum.TabIndex = 33
        Me.lblAcctNum.Text = "Account Number (optional)"
        '
        'txbAcctNum
        '
        Me.txbAcctNum.Location = New System.Drawing.Point(36, 133)
        Me.txbAcctNum.MaxLength = 50
        Me.txbAcctNum.Name = "txbAcctNum"
        Me.txbAcctNum.Size = New System.Drawing.Size(256, 21)
        Me.txbAcctNum.TabIndex = 3
        '
        'lblAcctName
        '
        Me.lblAcctName.AutoSize = True
        Me.lblAcctName.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAcctName.Location = New System.Drawing.Point(36, 67)
        Me.lblAcctName.Name = "lblAcctName"
        Me.lblAcctName.Size = New System.Drawing.Size(87, 15)
        Me.lblAcctName.TabIndex = 32
        Me.lblAcctName.Text = "Account Name"
        '
        'txbAcctName
        '
        Me.txbAcctName.Location = New System.Drawing.Point(36, 85)
        Me.txbAcctName.MaxLength = 50
        Me.txbAcctName.Name = "txbAcctName"
        Me.txbAcctName.Size = New System.Drawing.Size(256, 21)
        Me.txbAcctName.TabIndex = 2
        '
        'grbAcctType
        '
        Me.grbAcctType.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grbAcctType.Location = New System.Drawing.Point(44, 13)
        Me.grbAcctType.Name = "grbAcctType"
        Me.grbAcctType.Size = New System.Drawing.Size(312, 40)
        Me.grbAcctType.TabIndex = 28
        Me.grbAcctType.TabStop = False
        Me.grbAcctType.Visible = False
        '
        'cbtAutoSync
        '
        Me.cbtAutoSync.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtAutoSync.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtAutoSync.Location = New System.Drawing.Point(39, 254)
        Me.cbtAutoSync.Name = "cbtAutoSync"
        Me.cbtAutoSync.Size = New System.Drawing.Size(150, 24)
        Me.cbtAutoSync.TabIndex = 6
        Me.cbtAutoSync.Text = "Add AutoSync"
        Me.cbtAutoSync.Visible = True
        '
        'txbLowBalance
        '
        Me.txbLowBalance.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txbLowBalance.Location = New System.Drawing.Point(330, 133)
        Me.txbLowBalance.MaxLength = 50
        Me.txbLowBalance.Name = "txbLowBalance"
        Me.txbLowBalance.Size = New System.Drawing.Size(120, 21)
        Me.txbLowBalance.TabIndex = 4
        '
        'lblLowBalance
        '
        Me.lblLowBalance.AutoSize = True
        Me.lblLowBalance.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLowBalance.Location = New System.Drawing.Point(330, 116)
        Me.lblLowBalance.Name = "lblLowBalance"
        Me.lblLowBalance.Size = New System.Drawing.Size(159, 15)
        Me.lblLowBalance.TabIndex = 54
        Me.lblLowBalance.Text = "Low Balance Alert (optional)"
        '
        'AcctNew
        '
        Me.AcceptButton = Me.cbtSave
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.cbtClose
        Me.ClientSize = New System.Drawing.Size(536, 301)
        Me.Controls.Add(Me.cbtAutoSync)
        Me.Controls.Add(Me.txbLowBalance)
        Me.Controls.Add(Me.lblLowBalance)
        Me.Controls.Add(Me.cbtClose)
        Me.Controls.Add(Me.cbtSave)
        Me.Controls.Add(Me.chbPreferred)
        Me.Controls.Add(Me.lblNotes)
        Me.Controls.Add(Me.txbAcctNotes)
        Me.Controls.Add(Me.rbtCredit)
        Me.Controls.Add(Me.rbtChecking)
        Me.Controls.Add(Me.lblAcctNum)
        Me.Controls.Add(Me.txbAcctNum)
        Me.Controls.Add(Me.lblAcctName)
        Me.Controls.Add(Me.txbAcctName)
        Me.Controls.Add(Me.grbAcctType)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AcctNew"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Create New Account"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cbtClose As System.Windows.Forms.Button
    Friend WithEvents cbtSave As System.Windows.Forms.Button
    Friend WithEvents chbPreferred As System.Windows.Forms.CheckBox
    Friend WithEvents lblNotes As System.Windows.Forms.Label
    Friend WithEvents txbAcctNotes As System.Windows.Forms.TextBox
    Friend WithEvents rbtCredit As System.Windows.Forms.RadioButton
    Friend WithEvents rbtChecking As System.Windows.Forms.RadioButton
    Friend WithEvents lblAcctNum As System.Windows.Forms.Label
    Friend WithEvents txbAcctNum As System.Windows.Forms.TextBox
    Friend WithEvents lblAcctName As System.Windows.Forms.Label
    Friend WithEvents txbAcctName As System.Windows.Forms.TextBox
    Friend WithEvents grbAcctType As System.Windows.Forms.GroupBox
    Friend WithEvents cbtAutoSync As System.Windows.Forms.Button
    Friend WithEvents txbLowBalance As System.Windows.Forms.TextBox
    Friend WithEvents lblLowBalance As System.Windows.Forms.Label
End Class
