Partial Class DelOrArchAct
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents lblMain As System.Windows.Forms.Label
    Friend WithEvents lblArchive As System.Windows.Forms.Label
    Friend WithEvents lblDelete As System.Windows.Forms.Label
    Friend WithEvents rbtArchive As System.Windows.Forms.RadioButton
    Friend WithEvents rbtDelete As System.Windows.Forms.RadioButton
    Friend WithEvents cbtContinue As System.Windows.Forms.Button
    Friend WithEvents cbtCancel As System.Windows.Forms.Button
    Friend WithEvents txbAccount As System.Windows.Forms.TextBox
    Friend WithEvents lblAccount As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DelOrArchAct))
        Me.lblMain = New System.Windows.Forms.Label
        Me.lblArchive = New System.Windows.Forms.Label
        Me.lblDelete = New System.Windows.Forms.Label
        Me.rbtArchive = New System.Windows.Forms.RadioButton
        Me.rbtDelete = New System.Windows.Forms.RadioButton
        Me.cbtContinue = New System.Windows.Forms.Button
        Me.cbtCancel = New System.Windows.Forms.Button
        Me.txbAccount = New System.Windows.Forms.TextBox
        Me.lblAccount = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lblMain
        '
        Me.lblMain.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMain.Location = New System.Drawing.Point(24, 56)
        Me.lblMain.Name = "lblMain"
        Me.lblMain.Size = New System.Drawing.Size(416, 32)
        Me.lblMain.TabIndex = 0
        Me.lblMain.Text = "Select how you want to handle the history of transactions that have been posted t" & _
            "o this account:"
        '
        'lblArchive
        '
        Me.lblArchive.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblArchive.Location = New System.Drawing.Point(112, 104)
        Me.lblArchive.Name = "lblArchive"
        Me.lblArchive.Size = New System.Drawing.Size(358, 32)
        Me.lblArchive.TabIndex = 1
        Me.lblArchive.Text = "- This will allow ..."
        '
        'lblDelete
        '
        Me.lblDelete.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDelete.Location = New System.Drawing.Point(112, 160)
        Me.lblDelete.Name = "lblDelete"
        Me.lblDelete.Size = New System.Drawing.Size(358, 80)
        Me.lblDelete.TabIndex = 2
        Me.lblDelete.Text = "- This will delete ..."
        '
        'rbtArchive
        '
        Me.rbtArchive.AutoSize = True
        Me.rbtArchive.Checked = True
        Me.rbtArchive.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbtArchive.Location = New System.Drawing.Point(24, 104)
        Me.rbtArchive.Name = "rbtArchive"
        Me.rbtArchive.Size = New System.Drawing.Size(64, 19)
        Me.rbtArchive.TabIndex = 3
        Me.rbtArchive.TabStop = True
        Me.rbtArchive.Text = "Archive"
        '
        'rbtDelete
        '
        Me.rbtDelete.AutoSize = True
        Me.rbtDelete.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbtDelete.Location = New System.Drawing.Point(24, 160)
        Me.rbtDelete.Name = "rbtDelete"
        Me.rbtDelete.Size = New System.Drawing.Size(61, 19)
        Me.rbtDelete.TabIndex = 4
        Me.rbtDelete.Text = "Delete"
        '
        'cbtContinue
        '
        Me.cbtContinue.BackColor = System.Drawing.Color.LimeGreen
        Me.cbtContinue.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtContinue.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtContinue.Location = New System.Drawing.Point(224, 255)
        Me.cbtContinue.Name = "cbtContinue"
        Me.cbtContinue.Size = New System.Drawing.Size(75, 24)
        Me.cbtContinue.TabIndex = 5
        Me.cbtContinue.Text = "Continue"
        Me.cbtContinue.UseVisualStyleBackColor = False
        '
        'cbtCancel
        '
        Me.cbtCancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cbtCancel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtCancel.Location = New System.Drawing.Point(336, 255)
        Me.cbtCancel.Name = "cbtCancel"
        Me.cbtCancel.Size = New System.Drawing.Size(75, 24)
        Me.cbtCancel.TabIndex = 6
        Me.cbtCancel.Text = "Cancel"
        '
        'txbAccount
        '
        Me.txbAccount.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txbAccount.Location = New System.Drawing.Point(96, 21)
        Me.txbAccount.Name = "txbAccount"
        Me.txbAccount.ReadOnly = True
        Me.txbAccount.Size = New System.Drawing.Size(216, 21)
        Me.txbAccount.TabIndex = 7
        '
        'lblAccount
        '
        Me.lblAccount.AutoSize = True
        Me.lblAccount.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAccount.Location = New System.Drawing.Point(24, 23)
        Me.lblAccount.Name = "lblAccount"
        Me.lblAccount.Size = New System.Drawing.Size(57, 15)
        Me.lblAccount.TabIndex = 8
        Me.lblAccount.Text = "Account:"
        Me.lblAccount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DelOrArchAct
        '
        Me.AcceptButton = Me.cbtContinue
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.cbtCancel
        Me.ClientSize = New System.Drawing.Size(482, 296)
        Me.Controls.Add(Me.lblAccount)
        Me.Controls.Add(Me.txbAccount)
        Me.Controls.Add(Me.cbtCancel)
        Me.Controls.Add(Me.cbtContinue)
        Me.Controls.Add(Me.rbtDelete)
        Me.Controls.Add(Me.rbtArchive)
        Me.Controls.Add(Me.lblDelete)
        Me.Controls.Add(Me.lblArchive)
        Me.Controls.Add(Me.lblMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DelOrArchAct"
        Me.ShowInTaskbar = False
        Me.Text = "Archive or Delete?"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
