<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InitAccounts
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents pnlNew As System.Windows.Forms.Panel
    Friend WithEvents pnlAccounts As System.Windows.Forms.Panel
    Friend WithEvents cbtClear As System.Windows.Forms.Button
    Friend WithEvents cbtSave As System.Windows.Forms.Button
    Friend WithEvents chbPreferred As System.Windows.Forms.CheckBox
    Friend WithEvents lblNotes As System.Windows.Forms.Label
    Friend WithEvents txbAcctNotes As System.Windows.Forms.TextBox
    Friend WithEvents lblAcctNum As System.Windows.Forms.Label
    Friend WithEvents txbAcctNum As System.Windows.Forms.TextBox
    Friend WithEvents lblAcctName As System.Windows.Forms.Label
    Friend WithEvents txbAcctName As System.Windows.Forms.TextBox
    Friend WithEvents lblBalance As System.Windows.Forms.Label
    Friend WithEvents txbBalance As System.Windows.Forms.TextBox
    Friend WithEvents cbtDeleteAcct As System.Windows.Forms.Button
    Friend WithEvents cbtChangeAcct As System.Windows.Forms.Button
    Friend WithEvents lblBalTot As System.Windows.Forms.Label
    Friend WithEvents txbBalTot As System.Windows.Forms.TextBox
    Friend WithEvents cbtDown As System.Windows.Forms.Button
    Friend WithEvents cbtUp As System.Windows.Forms.Button
    Friend WithEvents lsbAccounts As System.Windows.Forms.ListBox
    Friend WithEvents lblTitle As System.Windows.Forms.Label

    'Required by Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(InitAccounts))
        Me.pnlNew = New System.Windows.Forms.Panel
        Me.lblTitle = New System.Windows.Forms.Label
        Me.lblBalance = New System.Windows.Forms.Label
        Me.txbBalance = New System.Windows.Forms.TextBox
        Me.cbtClear = New System.Windows.Forms.Button
        Me.cbtSave = New System.Windows.Forms.Button
        Me.chbPreferred = New System.Windows.Forms.CheckBox
        Me.lblNotes = New System.Windows.Forms.Label
        Me.txbAcctNotes = New System.Windows.Forms.TextBox
        Me.lblAcctNum = New System.Windows.Forms.Label
        Me.txbAcctNum = New System.Windows.Forms.TextBox
        Me.lblAcctName = New System.Windows.Forms.Label
        Me.txbAcctName = New System.Windows.Forms.TextBox
        Me.pnlAccounts = New System.Windows.Forms.Panel
        Me.cbtDown = New System.Windows.Forms.Button
        Me.cbtUp = New System.Windows.Forms.Button
        Me.cbtDeleteAcct = New System.Windows.Forms.Button
        Me.cbtChangeAcct = New System.Windows.Forms.Button
        Me.lsbAccounts = New System.Windows.Forms.ListBox
        Me.lblBalTot = New System.Windows.Forms.Label
        Me.txbBalTot = New System.Windows.Forms.TextBox
        Me.pnlNew.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlNew
        '
        Me.pnlNew.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlNew.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlNew.Controls.Add(Me.lblTitle)
        Me.pnlNew.Controls.Add(Me.lblBalance)
        Me.pnlNew.Controls.Add(Me.txbBalance)
        Me.pnlNew.Controls.Add(Me.cbtClear)
        Me.pnlNew.Controls.Add(Me.cbtSave)
        Me.pnlNew.Controls.Add(Me.chbPreferred)
        Me.pnlNew.Controls.Add(Me.lblNotes)
        Me.pnlNew.Controls.Add(Me.txbAcctNotes)
        Me.pnlNew.Controls.Add(Me.lblAcctNum)
        Me.pnlNew.Controls.Add(Me.txbAcctNum)
        Me.pnlNew.Controls.Add(Me.lblAcctName)
        Me.pnlNew.Controls.Add(Me.txbAcctName)
        Me.pnlNew.Location = New System.Drawing.Point(0, 0)
        Me.pnlNew.Name = "pnlNew"
        Me.pnlNew.Size = New System.Drawing.Size(520, 256)
        Me.pnlNew.TabIndex = 0
        '
        'lblTitle
        '
        Me.lblTitle.Font = New System.Drawing.Font("Arial", 15.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(144, 8)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(216, 24)
        Me.lblTitle.TabIndex = 34
        Me.lblTitle.Text = "Checking Accounts"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'lblBalance
        '
        Me.lblBalance.AutoSize = True
        Me.lblBalance.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBalance.Location = New System.Drawing.Point(304, 94)
        Me.lblBalance.Name = "lblBalance"
        Me.lblBalance.Size = New System.Drawing.Size(84, 15)
        Me.lblBalance.TabIndex = 33
        Me.lblBalance.Text = "Initial Balance"
        '
        'txbBalance
        '
        Me.txbBalance.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txbBalance.Location = New System.Drawing.Point(304, 112)
        Me.txbBalance.Name = "txbBalance"
        Me.txbBalance.Size = New System.Drawing.Size(144, 22)
        Me.txbBalance.TabIndex = 3
        Me.txbBalance.Text = "$0.00"
        Me.txbBalance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cbtClear
        '
        Me.cbtClear.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtClear.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtClear.Location = New System.Drawing.Point(368, 216)
        Me.cbtClear.Name = "cbtClear"
        Me.cbtClear.Size = New System.Drawing.Size(75, 23)
        Me.cbtClear.TabIndex = 6
        Me.cbtClear.Text = "Clear"
        '
        'cbtSave
        '
        Me.cbtSave.BackColor = System.Drawing.Color.LimeGreen
        Me.cbtSave.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtSave.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtSave.Location = New System.Drawing.Point(248, 216)
        Me.cbtSave.Name = "cbtSave"
        Me.cbtSave.Size = New System.Drawing.Size(75, 23)
        Me.cbtSave.TabIndex = 5
        Me.cbtSave.Text = "Add"
        Me.cbtSave.UseVisualStyleBackColor = False
        '
        'chbPreferred
        '
        Me.chbPreferred.AutoSize = True
        Me.chbPreferred.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chbPreferred.Location = New System.Drawing.Point(328, 63)
        Me.chbPreferred.Name = "chbPreferred"
        Me.chbPreferred.Size = New System.Drawing.Size(77, 19)
        Me.chbPreferred.TabIndex = 28
        Me.chbPreferred.TabStop = False
        Me.chbPreferred.Text = "Preferred"
        '
        'lblNotes
        '
        Me.lblNotes.AutoSize = True
        Me.lblNotes.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNotes.Location = New System.Drawing.Point(24, 142)
        Me.lblNotes.Name = "lblNotes"
        Me.lblNotes.Size = New System.Drawing.Size(95, 15)
        Me.lblNotes.TabIndex = 31
        Me.lblNotes.Text = "Notes (optional)"
        '
        'txbAcctNotes
        '
        Me.txbAcctNotes.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txbAcctNotes.Location = New System.Drawing.Point(24, 160)
        Me.txbAcctNotes.MaxLength = 250
        Me.txbAcctNotes.Multiline = True
        Me.txbAcctNotes.Name = "txbAcctNotes"
        Me.txbAcctNotes.Size = New System.Drawing.Size(464, 48)
        Me.txbAcctNotes.TabIndex = 4
        '
        'lblAcctNum
        '
        Me.lblAcctNum.AutoSize = True
        Me.lblAcctNum.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAcctNum.Location = New System.Drawing.Point(24, 94)
        Me.lblAcctNum.Name = "lblAcctNum"
        Me.lblAcctNum.Size = New System.Drawing.Size(153, 15)
        Me.lblAcctNum.TabIndex = 30
        Me.lblAcctNum.Text = "Account Number (optional)"
        '
        'txbAcctNum
        '
        Me.txbAcctNum.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txbAcctNum.Location = New System.Drawing.Point(24, 112)
        Me.txbAcctNum.MaxLength = 50
        Me.txbAcctNum.Name = "txbAcctNum"
        Me.txbAcctNum.Size = New System.Drawing.Size(256, 22)
        Me.txbAcctNum.TabIndex = 2
        '
        'lblAcctName
        '
        Me.lblAcctName.AutoSize = True
        Me.lblAcctName.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAcctName.Location = New System.Drawing.Point(24, 46)
        Me.lblAcctName.Name = "lblAcctName"
        Me.lblAcctName.Size = New System.Drawing.Size(87, 15)
        Me.lblAcctName.TabIndex = 29
        Me.lblAcctName.Text = "Account Name"
        '
        'txbAcctName
        '
        Me.txbAcctName.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txbAcctName.Location = New System.Drawing.Point(24, 64)
        Me.txbAcctName.MaxLength = 50
        Me.txbAcctName.Name = "txbAcctName"
        Me.txbAcctName.Size = New System.Drawing.Size(256, 22)
        Me.txbAcctName.TabIndex = 1
        '
        'pnlAccounts
        '
        Me.pnlAccounts.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlAccounts.AutoScroll = True
        Me.pnlAccounts.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlAccounts.Location = New System.Drawing.Point(0, 256)
        Me.pnlAccounts.Name = "pnlAccounts"
        Me.pnlAccounts.Size = New System.Drawing.Size(518, 224)
        Me.pnlAccounts.TabIndex = 1
        '
        'cbtDown
        '
        Me.cbtDown.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtDown.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtDown.Image = CType(resources.GetObject("cbtDown.Image"), System.Drawing.Image)
        Me.cbtDown.Location = New System.Drawing.Point(312, 363)
        Me.cbtDown.Name = "cbtDown"
        Me.cbtDown.Size = New System.Drawing.Size(25, 30)
        Me.cbtDown.TabIndex = 18
        Me.cbtDown.TabStop = False
        '
        'cbtUp
        '
        Me.cbtUp.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtUp.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtUp.Image = CType(resources.GetObject("cbtUp.Image"), System.Drawing.Image)
        Me.cbtUp.Location = New System.Drawing.Point(312, 323)
        Me.cbtUp.Name = "cbtUp"
        Me.cbtUp.Size = New System.Drawing.Size(25, 30)
        Me.cbtUp.TabIndex = 17
        Me.cbtUp.TabStop = False
        '
        'cbtDeleteAcct
        '
        Me.cbtDeleteAcct.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtDeleteAcct.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtDeleteAcct.Location = New System.Drawing.Point(372, 368)
        Me.cbtDeleteAcct.Name = "cbtDeleteAcct"
        Me.cbtDeleteAcct.Size = New System.Drawing.Size(127, 24)
        Me.cbtDeleteAcct.TabIndex = 15
        Me.cbtDeleteAcct.TabStop = False
        Me.cbtDeleteAcct.Text = "Delete Account"
        '
        'cbtChangeAcct
        '
        Me.cbtChangeAcct.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtChangeAcct.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtChangeAcct.Location = New System.Drawing.Point(372, 328)
        Me.cbtChangeAcct.Name = "cbtChangeAcct"
        Me.cbtChangeAcct.Size = New System.Drawing.Size(127, 24)
        Me.cbtChangeAcct.TabIndex = 14
        Me.cbtChangeAcct.TabStop = False
        Me.cbtChangeAcct.Text = "Change Account"
        '
        'lsbAccounts
        '
        Me.lsbAccounts.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lsbAccounts.ItemHeight = 15
        Me.lsbAccounts.Location = New System.Drawing.Point(24, 280)
        Me.lsbAccounts.Name = "lsbAccounts"
        Me.lsbAccounts.Size = New System.Drawing.Size(280, 154)
        Me.lsbAccounts.TabIndex = 12
        Me.lsbAccounts.TabStop = False
        '
        'lblBalTot
        '
        Me.lblBalTot.AutoSize = True
        Me.lblBalTot.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBalTot.Location = New System.Drawing.Point(32, 450)
        Me.lblBalTot.Name = "lblBalTot"
        Me.lblBalTot.Size = New System.Drawing.Size(86, 15)
        Me.lblBalTot.TabIndex = 19
        Me.lblBalTot.Text = "Balance Total:"
        Me.lblBalTot.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txbBalTot
        '
        Me.txbBalTot.Location = New System.Drawing.Point(136, 448)
        Me.txbBalTot.Name = "txbBalTot"
        Me.txbBalTot.ReadOnly = True
        Me.txbBalTot.Size = New System.Drawing.Size(136, 22)
        Me.txbBalTot.TabIndex = 20
        Me.txbBalTot.TabStop = False
        Me.txbBalTot.Text = "$0.00"
        Me.txbBalTot.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'InitAccounts
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(520, 488)
        Me.ControlBox = False
        Me.Controls.Add(Me.txbBalTot)
        Me.Controls.Add(Me.lblBalTot)
        Me.Controls.Add(Me.cbtDown)
        Me.Controls.Add(Me.cbtUp)
        Me.Controls.Add(Me.cbtDeleteAcct)
        Me.Controls.Add(Me.cbtChangeAcct)
        Me.Controls.Add(Me.lsbAccounts)
        Me.Controls.Add(Me.pnlNew)
        Me.Controls.Add(Me.pnlAccounts)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Location = New System.Drawing.Point(15, 13)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(520, 488)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(520, 488)
        Me.Name = "InitAccounts"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Checking Accounts"
        Me.pnlNew.ResumeLayout(False)
        Me.pnlNew.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
