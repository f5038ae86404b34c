<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BackupVers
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BackupVers))
        Me.lblOldVers = New System.Windows.Forms.Label
        Me.txbOrigVers = New System.Windows.Forms.TextBox
        Me.cbtCancel = New System.Windows.Forms.Button
        Me.cbtOK = New System.Windows.Forms.Button
        Me.cbtFilePath = New System.Windows.Forms.Button
        Me.lblFilePath = New System.Windows.Forms.Label
        Me.txbFilePath = New System.Windows.Forms.TextBox
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.SuspendLayout()
        '
        'lblOldVers
        '
        Me.lblOldVers.AutoSize = True
        Me.lblOldVers.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOldVers.Location = New System.Drawing.Point(24, 29)
        Me.lblOldVers.Name = "lblOldVers"
        Me.lblOldVers.Size = New System.Drawing.Size(90, 15)
        Me.lblOldVers.TabIndex = 63
        Me.lblOldVers.Text = "Budget Version"
        Me.lblOldVers.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txbOrigVers
        '
        Me.txbOrigVers.Location = New System.Drawing.Point(168, 28)
        Me.txbOrigVers.Name = "txbOrigVers"
        Me.txbOrigVers.ReadOnly = True
        Me.txbOrigVers.Size = New System.Drawing.Size(272, 21)
        Me.txbOrigVers.TabIndex = 62
        Me.txbOrigVers.TabStop = False
        '
        'cbtCancel
        '
        Me.cbtCancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cbtCancel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtCancel.Location = New System.Drawing.Point(438, 121)
        Me.cbtCancel.Name = "cbtCancel"
        Me.cbtCancel.Size = New System.Drawing.Size(75, 24)
        Me.cbtCancel.TabIndex = 55
        Me.cbtCancel.Text = "Cancel"
        '
        'cbtOK
        '
        Me.cbtOK.BackColor = System.Drawing.Color.CornflowerBlue
        Me.cbtOK.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtOK.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtOK.Location = New System.Drawing.Point(329, 121)
        Me.cbtOK.Name = "cbtOK"
        Me.cbtOK.Size = New System.Drawing.Size(75, 24)
        Me.cbtOK.TabIndex = 54
        Me.cbtOK.Text = "Backup"
        Me.cbtOK.UseVisualStyleBackColor = False
        '
        'cbtFilePath
        '
        Me.cbtFilePath.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtFilePath.Image = CType(resources.GetObject("cbtFilePath.Image"), System.Drawing.Image)
        Me.cbtFilePath.Location = New System.Drawing.Point(524, 70)
        Me.cbtFilePath.Name = "cbtFilePath"
        Me.cbtFilePath.Size = New System.Drawing.Size(32, 23)
        Me.cbtFilePath.TabIndex = 56
        '
        'lblFilePath
        '
        Me.lblFilePath.AutoSize = True
        Me.lblFilePath.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFilePath.Location = New System.Drawing.Point(24, 73)
        Me.lblFilePath.Name = "lblFilePath"
        Me.lblFilePath.Size = New System.Drawing.Size(134, 15)
        Me.lblFilePath.TabIndex = 59
        Me.lblFilePath.Text = "Location of Backup File"
        Me.lblFilePath.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txbFilePath
        '
        Me.txbFilePath.Location = New System.Drawing.Point(168, 72)
        Me.txbFilePath.Name = "txbFilePath"
        Me.txbFilePath.ReadOnly = True
        Me.txbFilePath.Size = New System.Drawing.Size(344, 21)
        Me.txbFilePath.TabIndex = 57
        Me.txbFilePath.TabStop = False
        '
        'FolderBrowserDialog1
        '
        Me.FolderBrowserDialog1.Description = "Select the location for this budget file"
        '
        'BackupVers
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(580, 174)
        Me.Controls.Add(Me.lblOldVers)
        Me.Controls.Add(Me.txbOrigVers)
        Me.Controls.Add(Me.cbtCancel)
        Me.Controls.Add(Me.cbtOK)
        Me.Controls.Add(Me.cbtFilePath)
        Me.Controls.Add(Me.lblFilePath)
        Me.Controls.Add(Me.txbFilePath)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "BackupVers"
        Me.ShowInTaskbar = False
        Me.Text = "Backup Budget"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblOldVers As System.Windows.Forms.Label
    Friend WithEvents txbOrigVers As System.Windows.Forms.TextBox
    Friend WithEvents cbtCancel As System.Windows.Forms.Button
    Friend WithEvents cbtOK As System.Windows.Forms.Button
    Friend WithEvents cbtFilePath As System.Windows.Forms.Button
    Friend WithEvents lblFilePath As System.Windows.Forms.Label
    Friend WithEvents txbFilePath As System.Windows.Forms.TextBox
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog

End Class
