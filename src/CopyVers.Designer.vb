<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CopyVers
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents lblPasswordRpt As System.Windows.Forms.Label
    Friend WithEvents txbPasswordRpt As System.Windows.Forms.TextBox
    Friend WithEvents lblPassword As System.Windows.Forms.Label
    Friend WithEvents txbPassword As System.Windows.Forms.TextBox
    Friend WithEvents cbtFilePath As System.Windows.Forms.Button
    Friend WithEvents lblFilePath As System.Windows.Forms.Label
    Friend WithEvents txbFilePath As System.Windows.Forms.TextBox
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents txbName As System.Windows.Forms.TextBox
    Friend WithEvents cbtOK As System.Windows.Forms.Button
    Friend WithEvents cbtCancel As System.Windows.Forms.Button
    Friend WithEvents lblOldVers As System.Windows.Forms.Label
    Friend WithEvents txbOrigVers As System.Windows.Forms.TextBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CopyVers))
        Me.lblPasswordRpt = New System.Windows.Forms.Label
        Me.txbPasswordRpt = New System.Windows.Forms.TextBox
        Me.lblPassword = New System.Windows.Forms.Label
        Me.txbPassword = New System.Windows.Forms.TextBox
        Me.cbtFilePath = New System.Windows.Forms.Button
        Me.lblFilePath = New System.Windows.Forms.Label
        Me.txbFilePath = New System.Windows.Forms.TextBox
        Me.lblName = New System.Windows.Forms.Label
        Me.txbName = New System.Windows.Forms.TextBox
        Me.cbtOK = New System.Windows.Forms.Button
        Me.cbtCancel = New System.Windows.Forms.Button
        Me.lblOldVers = New System.Windows.Forms.Label
        Me.txbOrigVers = New System.Windows.Forms.TextBox
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.ErrorProviderName = New System.Windows.Forms.ErrorProvider(Me.components)
        CType(Me.ErrorProviderName, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblPasswordRpt
        '
        Me.lblPasswordRpt.AutoSize = True
        Me.lblPasswordRpt.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPasswordRpt.Location = New System.Drawing.Point(24, 193)
        Me.lblPasswordRpt.Name = "lblPasswordRpt"
        Me.lblPasswordRpt.Size = New System.Drawing.Size(105, 15)
        Me.lblPasswordRpt.TabIndex = 48
        Me.lblPasswordRpt.Text = "Repeat password"
        Me.lblPasswordRpt.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txbPasswordRpt
        '
        Me.txbPasswordRpt.Location = New System.Drawing.Point(144, 192)
        Me.txbPasswordRpt.MaxLength = 15
        Me.txbPasswordRpt.Name = "txbPasswordRpt"
        Me.txbPasswordRpt.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txbPasswordRpt.Size = New System.Drawing.Size(104, 21)
        Me.txbPasswordRpt.TabIndex = 3
        '
        'lblPassword
        '
        Me.lblPassword.AutoSize = True
        Me.lblPassword.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPassword.Location = New System.Drawing.Point(24, 161)
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.Size = New System.Drawing.Size(94, 15)
        Me.lblPassword.TabIndex = 47
        Me.lblPassword.Text = "Enter password"
        Me.lblPassword.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txbPassword
        '
        Me.txbPassword.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.txbPassword.Location = New System.Drawing.Point(144, 160)
        Me.txbPassword.MaxLength = 15
        Me.txbPassword.Name = "txbPassword"
        Me.txbPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txbPassword.Size = New System.Drawing.Size(104, 21)
        Me.txbPassword.TabIndex = 2
        '
        'cbtFilePath
        '
        Me.cbtFilePath.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtFilePath.Image = CType(resources.GetObject("cbtFilePath.Image"), System.Drawing.Image)
        Me.cbtFilePath.Location = New System.Drawing.Point(500, 62)
        Me.cbtFilePath.Name = "cbtFilePath"
        Me.cbtFilePath.Size = New System.Drawing.Size(32, 23)
        Me.cbtFilePath.TabIndex = 10
        '
        'lblFilePath
        '
        Me.lblFilePath.AutoSize = True
        Me.lblFilePath.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFilePath.Location = New System.Drawing.Point(24, 65)
        Me.lblFilePath.Name = "lblFilePath"
        Me.lblFilePath.Size = New System.Drawing.Size(83, 15)
        Me.lblFilePath.TabIndex = 44
        Me.lblFilePath.Text = "New File Path"
        Me.lblFilePath.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txbFilePath
        '
        Me.txbFilePath.Location = New System.Drawing.Point(144, 64)
        Me.txbFilePath.Name = "txbFilePath"
        Me.txbFilePath.ReadOnly = True
        Me.txbFilePath.Size = New System.Drawing.Size(344, 21)
        Me.txbFilePath.TabIndex = 11
        Me.txbFilePath.TabStop = False
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblName.Location = New System.Drawing.Point(24, 105)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(111, 15)
        Me.lblName.TabIndex = 42
        Me.lblName.Text = "New Budget Name"
        Me.lblName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txbName
        '
        Me.txbName.Location = New System.Drawing.Point(144, 104)
        Me.txbName.MaxLength = 50
        Me.txbName.Name = "txbName"
        Me.txbName.Size = New System.Drawing.Size(272, 21)
        Me.txbName.TabIndex = 1
        '
        'cbtOK
        '
        Me.cbtOK.BackColor = System.Drawing.Color.CornflowerBlue
        Me.cbtOK.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtOK.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtOK.Location = New System.Drawing.Point(352, 232)
        Me.cbtOK.Name = "cbtOK"
        Me.cbtOK.Size = New System.Drawing.Size(75, 24)
        Me.cbtOK.TabIndex = 4
        Me.cbtOK.Text = "OK"
        Me.cbtOK.UseVisualStyleBackColor = False
        '
        'cbtCancel
        '
        Me.cbtCancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cbtCancel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtCancel.Location = New System.Drawing.Point(472, 232)
        Me.cbtCancel.Name = "cbtCancel"
        Me.cbtCancel.Size = New System.Drawing.Size(75, 24)
        Me.cbtCancel.TabIndex = 5
        Me.cbtCancel.Text = "Cancel"
        '
        'lblOldVers
        '
        Me.lblOldVers.AutoSize = True
        Me.lblOldVers.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOldVers.Location = New System.Drawing.Point(24, 21)
        Me.lblOldVers.Name = "lblOldVers"
        Me.lblOldVers.Size = New System.Drawing.Size(136, 15)
        Me.lblOldVers.TabIndex = 50
        Me.lblOldVers.Text = "Original Budget Version"
        Me.lblOldVers.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txbOrigVers
        '
        Me.txbOrigVers.Location = New System.Drawing.Point(168, 20)
        Me.txbOrigVers.Name = "txbOrigVers"
        Me.txbOrigVers.ReadOnly = True
        Me.txbOrigVers.Size = New System.Drawing.Size(272, 21)
        Me.txbOrigVers.TabIndex = 49
        Me.txbOrigVers.TabStop = False
        '
        'FolderBrowserDialog1
        '
        Me.FolderBrowserDialog1.Description = "Select the location for this budget file"
        '
        'ErrorProviderName
        '
        Me.ErrorProviderName.ContainerControl = Me
        '
        'CopyVers
        '
        Me.AcceptButton = Me.cbtOK
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.cbtCancel
        Me.ClientSize = New System.Drawing.Size(592, 278)
        Me.Controls.Add(Me.lblOldVers)
        Me.Controls.Add(Me.txbOrigVers)
        Me.Controls.Add(Me.cbtCancel)
        Me.Controls.Add(Me.cbtOK)
        Me.Controls.Add(Me.lblPasswordRpt)
        Me.Controls.Add(Me.txbPasswordRpt)
        Me.Controls.Add(Me.lblPassword)
        Me.Controls.Add(Me.txbPassword)
        Me.Controls.Add(Me.cbtFilePath)
        Me.Controls.Add(Me.lblFilePath)
        Me.Controls.Add(Me.txbFilePath)
        Me.Controls.Add(Me.lblName)
        Me.Controls.Add(Me.txbName)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CopyVers"
        Me.ShowInTaskbar = False
        Me.Text = "Copy to New Budget Version"
        CType(Me.ErrorProviderName, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents ErrorProviderName As System.Windows.Forms.ErrorProvider

End Class
