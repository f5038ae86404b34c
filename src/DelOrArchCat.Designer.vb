Partial Class DelOrArchCat
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents lblCategory As System.Windows.Forms.Label
    Friend WithEvents cbtCancel As System.Windows.Forms.Button
    Friend WithEvents cbtContinue As System.Windows.Forms.Button
    Friend WithEvents rbtDelete As System.Windows.Forms.RadioButton
    Friend WithEvents rbtArchive As System.Windows.Forms.RadioButton
    Friend WithEvents lblDelete As System.Windows.Forms.Label
    Friend WithEvents lblArchive As System.Windows.Forms.Label
    Friend WithEvents lblMain As System.Windows.Forms.Label
    Friend WithEvents txbCategory As System.Windows.Forms.TextBox
    Friend WithEvents cmbReplCat As System.Windows.Forms.ComboBox
    Friend WithEvents lblReplCat As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DelOrArchCat))
        Me.lblCategory = New System.Windows.Forms.Label
        Me.txbCategory = New System.Windows.Forms.TextBox
        Me.cbtCancel = New System.Windows.Forms.Button
        Me.cbtContinue = New System.Windows.Forms.Button
        Me.rbtDelete = New System.Windows.Forms.RadioButton
        Me.rbtArchive = New System.Windows.Forms.RadioButton
        Me.lblDelete = New System.Windows.Forms.Label
        Me.lblArchive = New System.Windows.Forms.Label
        Me.lblMain = New System.Windows.Forms.Label
        Me.cmbReplCat = New System.Windows.Forms.ComboBox
        Me.lblReplCat = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lblCategory
        '
        Me.lblCategory.AutoSize = True
        Me.lblCategory.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCategory.Location = New System.Drawing.Point(24, 24)
        Me.lblCategory.Name = "lblCategory"
        Me.lblCategory.Size = New System.Drawing.Size(61, 15)
        Me.lblCategory.TabIndex = 17
        Me.lblCategory.Text = "Category:"
        Me.lblCategory.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txbCategory
        '
        Me.txbCategory.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txbCategory.Location = New System.Drawing.Point(96, 22)
        Me.txbCategory.Name = "txbCategory"
        Me.txbCategory.ReadOnly = True
        Me.txbCategory.Size = New System.Drawing.Size(216, 21)
        Me.txbCategory.TabIndex = 16
        '
        'cbtCancel
        '
        Me.cbtCancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cbtCancel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtCancel.Location = New System.Drawing.Point(354, 294)
        Me.cbtCancel.Name = "cbtCancel"
        Me.cbtCancel.Size = New System.Drawing.Size(75, 24)
        Me.cbtCancel.TabIndex = 15
        Me.cbtCancel.Text = "Cancel"
        '
        'cbtContinue
        '
        Me.cbtContinue.BackColor = System.Drawing.Color.LimeGreen
        Me.cbtContinue.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtContinue.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtContinue.Location = New System.Drawing.Point(249, 294)
        Me.cbtContinue.Name = "cbtContinue"
        Me.cbtContinue.Size = New System.Drawing.Size(75, 24)
        Me.cbtContinue.TabIndex = 14
        Me.cbtContinue.Text = "Continue"
        Me.cbtContinue.UseVisualStyleBackColor = False
        '
        'rbtDelete
        '
        Me.rbtDelete.AutoSize = True
        Me.rbtDelete.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbtDelete.Location = New System.Drawing.Point(24, 187)
        Me.rbtDelete.Name = "rbtDelete"
        Me.rbtDelete.Size = New System.Drawing.Size(61, 19)
        Me.rbtDelete.TabIndex = 13
        Me.rbtDelete.Text = "Delete"
        '
        'rbtArchive
        '
        Me.rbtArchive.AutoSize = True
        Me.rbtArchive.Checked = True
        Me.rbtArchive.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbtArchive.Location = New System.Drawing.Point(24, 104)
        Me.rbtArchive.Name = "rbtArchive"
        Me.rbtArchive.Size = New System.Drawing.Size(64, 19)
        Me.rbtArchive.TabIndex = 12
        Me.rbtArchive.TabStop = True
        Me.rbtArchive.Text = "Archive"
        '
        'lblDelete
        '
        Me.lblDelete.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDelete.Location = New System.Drawing.Point(112, 187)
        Me.lblDelete.Name = "lblDelete"
        Me.lblDelete.Size = New System.Drawing.Size(386, 38)
        Me.lblDelete.TabIndex = 11
        Me.lblDelete.Text = "- This will delete..."
        '
        'lblArchive
        '
        Me.lblArchive.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblArchive.Location = New System.Drawing.Point(112, 104)
        Me.lblArchive.Name = "lblArchive"
        Me.lblArchive.Size = New System.Drawing.Size(386, 72)
        Me.lblArchive.TabIndex = 10
        Me.lblArchive.Text = "- This will allow..."
        '
        'lblMain
        '
        Me.lblMain.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMain.Location = New System.Drawing.Point(24, 56)
        Me.lblMain.Name = "lblMain"
        Me.lblMain.Size = New System.Drawing.Size(416, 32)
        Me.lblMain.TabIndex = 9
        Me.lblMain.Text = "Select how you want to handle the history of transactions that have been posted t" & _
            "o this category:"
        '
        'cmbReplCat
        '
        Me.cmbReplCat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbReplCat.DropDownWidth = 180
        Me.cmbReplCat.Enabled = False
        Me.cmbReplCat.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbReplCat.Location = New System.Drawing.Point(160, 246)
        Me.cmbReplCat.Name = "cmbReplCat"
        Me.cmbReplCat.Size = New System.Drawing.Size(168, 23)
        Me.cmbReplCat.TabIndex = 18
        '
        'lblReplCat
        '
        Me.lblReplCat.AutoSize = True
        Me.lblReplCat.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReplCat.Location = New System.Drawing.Point(160, 228)
        Me.lblReplCat.Name = "lblReplCat"
        Me.lblReplCat.Size = New System.Drawing.Size(136, 15)
        Me.lblReplCat.TabIndex = 36
        Me.lblReplCat.Text = "Replacement Category:"
        '
        'DelOrArchCat
        '
        Me.AcceptButton = Me.cbtContinue
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.cbtCancel
        Me.ClientSize = New System.Drawing.Size(510, 337)
        Me.Controls.Add(Me.lblReplCat)
        Me.Controls.Add(Me.cmbReplCat)
        Me.Controls.Add(Me.lblCategory)
        Me.Controls.Add(Me.txbCategory)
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
        Me.Name = "DelOrArchCat"
        Me.ShowInTaskbar = False
        Me.Text = "Archive or Delete Category"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
