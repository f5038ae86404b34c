Partial Class InitName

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
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents txbName As System.Windows.Forms.TextBox
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents lblFilePath As System.Windows.Forms.Label
    Friend WithEvents txbFilePath As System.Windows.Forms.TextBox
    Friend WithEvents cbtFilePath As System.Windows.Forms.Button
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents ErrorProviderName As System.Windows.Forms.ErrorProvider
    Friend WithEvents lblPassword As System.Windows.Forms.Label
    Friend WithEvents txbPassword As System.Windows.Forms.TextBox
    Friend WithEvents lblPasswordRpt As System.Windows.Forms.Label
    Friend WithEvents txbPasswordRpt As System.Windows.Forms.TextBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(InitName))
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.txbName = New System.Windows.Forms.TextBox
        Me.lblName = New System.Windows.Forms.Label
        Me.lblFilePath = New System.Windows.Forms.Label
        Me.txbFilePath = New System.Windows.Forms.TextBox
        Me.cbtFilePath = New System.Windows.Forms.Button
        Me.lblTitle = New System.Windows.Forms.Label
        Me.ErrorProviderName = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.lblPassword = New System.Windows.Forms.Label
        Me.txbPassword = New System.Windows.Forms.TextBox
        Me.lblPasswordRpt = New System.Windows.Forms.Label
        Me.txbPasswordRpt = New System.Windows.Forms.TextBox
        CType(Me.ErrorProviderName, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'FolderBrowserDialog1
        '
        Me.FolderBrowserDialog1.Description = "Select the location for this budget file"
        '
        'txbName
        '
        Me.txbName.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txbName.Location = New System.Drawing.Point(112, 135)
        Me.txbName.MaxLength = 50
        Me.txbName.Name = "txbName"
        Me.txbName.Size = New System.Drawing.Size(272, 22)
        Me.txbName.TabIndex = 0
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblName.Location = New System.Drawing.Point(16, 137)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(85, 15)
        Me.lblName.TabIndex = 1
        Me.lblName.Text = "Version Name"
        Me.lblName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFilePath
        '
        Me.lblFilePath.AutoSize = True
        Me.lblFilePath.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFilePath.Location = New System.Drawing.Point(16, 180)
        Me.lblFilePath.Name = "lblFilePath"
        Me.lblFilePath.Size = New System.Drawing.Size(55, 15)
        Me.lblFilePath.TabIndex = 3
        Me.lblFilePath.Text = "File Path"
        Me.lblFilePath.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txbFilePath
        '
        Me.txbFilePath.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txbFilePath.Location = New System.Drawing.Point(112, 178)
        Me.txbFilePath.Name = "txbFilePath"
        Me.txbFilePath.ReadOnly = True
        Me.txbFilePath.Size = New System.Drawing.Size(344, 22)
        Me.txbFilePath.TabIndex = 3
        '
        'cbtFilePath
        '
        Me.cbtFilePath.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtFilePath.Image = CType(resources.GetObject("cbtFilePath.Image"), System.Drawing.Image)
        Me.cbtFilePath.Location = New System.Drawing.Point(461, 176)
        Me.cbtFilePath.Name = "cbtFilePath"
        Me.cbtFilePath.Size = New System.Drawing.Size(32, 23)
        Me.cbtFilePath.TabIndex = 4
        '
        'lblTitle
        '
        Me.lblTitle.Font = New System.Drawing.Font("Arial", 15.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(152, 16)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(216, 24)
        Me.lblTitle.TabIndex = 35
        Me.lblTitle.Text = "Name Your Budget"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'ErrorProviderName
        '
        Me.ErrorProviderName.ContainerControl = Me
        '
        'lblPassword
        '
        Me.lblPassword.AutoSize = True
        Me.lblPassword.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPassword.Location = New System.Drawing.Point(16, 258)
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.Size = New System.Drawing.Size(94, 15)
        Me.lblPassword.TabIndex = 37
        Me.lblPassword.Text = "Enter password"
        Me.lblPassword.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txbPassword
        '
        Me.txbPassword.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txbPassword.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.txbPassword.Location = New System.Drawing.Point(128, 256)
        Me.txbPassword.MaxLength = 15
        Me.txbPassword.Name = "txbPassword"
        Me.txbPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txbPassword.Size = New System.Drawing.Size(104, 22)
        Me.txbPassword.TabIndex = 1
        '
        'lblPasswordRpt
        '
        Me.lblPasswordRpt.AutoSize = True
        Me.lblPasswordRpt.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPasswordRpt.Location = New System.Drawing.Point(16, 290)
        Me.lblPasswordRpt.Name = "lblPasswordRpt"
        Me.lblPasswordRpt.Size = New System.Drawing.Size(105, 15)
        Me.lblPasswordRpt.TabIndex = 39
        Me.lblPasswordRpt.Text = "Repeat password"
        Me.lblPasswordRpt.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txbPasswordRpt
        '
        Me.txbPasswordRpt.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txbPasswordRpt.Location = New System.Drawing.Point(128, 288)
        Me.txbPasswordRpt.MaxLength = 15
        Me.txbPasswordRpt.Name = "txbPasswordRpt"
        Me.txbPasswordRpt.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txbPasswordRpt.Size = New System.Drawing.Size(104, 22)
        Me.txbPasswordRpt.TabIndex = 2
        '
        'InitName
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(520, 488)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblPasswordRpt)
        Me.Controls.Add(Me.txbPasswordRpt)
        Me.Controls.Add(Me.txbPassword)
        Me.Controls.Add(Me.txbFilePath)
        Me.Controls.Add(Me.txbName)
        Me.Controls.Add(Me.lblPassword)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.cbtFilePath)
        Me.Controls.Add(Me.lblFilePath)
        Me.Controls.Add(Me.lblName)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Location = New System.Drawing.Point(15, 13)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(520, 488)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(520, 488)
        Me.Name = "InitName"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Name Budget"
        CType(Me.ErrorProviderName, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
