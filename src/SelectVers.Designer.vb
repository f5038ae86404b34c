Partial Class SelectVers
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents lsbVersions As System.Windows.Forms.ListBox
    Friend WithEvents cbtCancel As System.Windows.Forms.Button
    Friend WithEvents cbtSelect As System.Windows.Forms.Button
    Friend WithEvents cbtDelete As System.Windows.Forms.Button
    Friend WithEvents cbtBrowse As System.Windows.Forms.Button
    Friend WithEvents cbtInitialize As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SelectVers))
        Me.lsbVersions = New System.Windows.Forms.ListBox
        Me.cbtCancel = New System.Windows.Forms.Button
        Me.cbtSelect = New System.Windows.Forms.Button
        Me.cbtDelete = New System.Windows.Forms.Button
        Me.cbtBrowse = New System.Windows.Forms.Button
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.cbtInitialize = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lsbVersions
        '
        Me.lsbVersions.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lsbVersions.ItemHeight = 15
        Me.lsbVersions.Location = New System.Drawing.Point(40, 24)
        Me.lsbVersions.Name = "lsbVersions"
        Me.lsbVersions.Size = New System.Drawing.Size(208, 184)
        Me.lsbVersions.TabIndex = 0
        '
        'cbtCancel
        '
        Me.cbtCancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cbtCancel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtCancel.Location = New System.Drawing.Point(114, 224)
        Me.cbtCancel.Name = "cbtCancel"
        Me.cbtCancel.Size = New System.Drawing.Size(60, 24)
        Me.cbtCancel.TabIndex = 2
        Me.cbtCancel.Text = "Cancel"
        '
        'cbtSelect
        '
        Me.cbtSelect.BackColor = System.Drawing.Color.CornflowerBlue
        Me.cbtSelect.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtSelect.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtSelect.Location = New System.Drawing.Point(40, 224)
        Me.cbtSelect.Name = "cbtSelect"
        Me.cbtSelect.Size = New System.Drawing.Size(60, 24)
        Me.cbtSelect.TabIndex = 1
        Me.cbtSelect.Text = "Select"
        Me.cbtSelect.UseVisualStyleBackColor = False
        '
        'cbtDelete
        '
        Me.cbtDelete.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtDelete.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtDelete.Location = New System.Drawing.Point(189, 224)
        Me.cbtDelete.Name = "cbtDelete"
        Me.cbtDelete.Size = New System.Drawing.Size(60, 24)
        Me.cbtDelete.TabIndex = 3
        Me.cbtDelete.Text = "Delete"
        '
        'cbtBrowse
        '
        Me.cbtBrowse.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtBrowse.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtBrowse.Location = New System.Drawing.Point(40, 258)
        Me.cbtBrowse.Name = "cbtBrowse"
        Me.cbtBrowse.Size = New System.Drawing.Size(76, 24)
        Me.cbtBrowse.TabIndex = 4
        Me.cbtBrowse.Text = "Browse"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Filter = "DB files|*.mdb|All files|*.*"
        '
        'cbtInitialize
        '
        Me.cbtInitialize.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtInitialize.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtInitialize.Location = New System.Drawing.Point(142, 258)
        Me.cbtInitialize.Name = "cbtInitialize"
        Me.cbtInitialize.Size = New System.Drawing.Size(107, 24)
        Me.cbtInitialize.TabIndex = 5
        Me.cbtInitialize.Text = "Initialize New"
        '
        'SelectVers
        '
        Me.AcceptButton = Me.cbtSelect
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.cbtCancel
        Me.ClientSize = New System.Drawing.Size(292, 298)
        Me.Controls.Add(Me.cbtInitialize)
        Me.Controls.Add(Me.cbtBrowse)
        Me.Controls.Add(Me.cbtDelete)
        Me.Controls.Add(Me.cbtSelect)
        Me.Controls.Add(Me.cbtCancel)
        Me.Controls.Add(Me.lsbVersions)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SelectVers"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Select Budget Version"
        Me.ResumeLayout(False)

    End Sub

End Class
