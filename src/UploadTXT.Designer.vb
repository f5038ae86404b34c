Partial Class UploadTXT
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
    Friend WithEvents lblInstructions As System.Windows.Forms.Label
    Friend WithEvents pcbTemplate As System.Windows.Forms.PictureBox
    Friend WithEvents cbtFilePath As System.Windows.Forms.Button
    Friend WithEvents lblFilePath As System.Windows.Forms.Label
    Friend WithEvents txbFilePath As System.Windows.Forms.TextBox
    Friend WithEvents cbtCancel As System.Windows.Forms.Button
    Friend WithEvents cbtUpload As System.Windows.Forms.Button
    Friend WithEvents lblAccount As System.Windows.Forms.Label
    Friend WithEvents cmbAccounts As System.Windows.Forms.ComboBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents chbLabelRow As System.Windows.Forms.CheckBox
    Friend WithEvents lblOptional1 As System.Windows.Forms.Label
    Friend WithEvents lblOptional2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UploadTXT))
        Me.lblInstructions = New System.Windows.Forms.Label
        Me.pcbTemplate = New System.Windows.Forms.PictureBox
        Me.cbtFilePath = New System.Windows.Forms.Button
        Me.lblFilePath = New System.Windows.Forms.Label
        Me.txbFilePath = New System.Windows.Forms.TextBox
        Me.cbtCancel = New System.Windows.Forms.Button
        Me.cbtUpload = New System.Windows.Forms.Button
        Me.lblAccount = New System.Windows.Forms.Label
        Me.cmbAccounts = New System.Windows.Forms.ComboBox
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.Label1 = New System.Windows.Forms.Label
        Me.chbLabelRow = New System.Windows.Forms.CheckBox
        Me.lblOptional1 = New System.Windows.Forms.Label
        Me.lblOptional2 = New System.Windows.Forms.Label
        CType(Me.pcbTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblInstructions
        '
        Me.lblInstructions.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInstructions.Location = New System.Drawing.Point(24, 16)
        Me.lblInstructions.Name = "lblInstructions"
        Me.lblInstructions.Size = New System.Drawing.Size(504, 195)
        Me.lblInstructions.TabIndex = 0
        '
        'pcbTemplate
        '
        Me.pcbTemplate.Image = CType(resources.GetObject("pcbTemplate.Image"), System.Drawing.Image)
        Me.pcbTemplate.Location = New System.Drawing.Point(16, 230)
        Me.pcbTemplate.Name = "pcbTemplate"
        Me.pcbTemplate.Size = New System.Drawing.Size(512, 120)
        Me.pcbTemplate.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pcbTemplate.TabIndex = 1
        Me.pcbTemplate.TabStop = False
        '
        'cbtFilePath
        '
        Me.cbtFilePath.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtFilePath.Image = CType(resources.GetObject("cbtFilePath.Image"), System.Drawing.Image)
        Me.cbtFilePath.Location = New System.Drawing.Point(431, 380)
        Me.cbtFilePath.Name = "cbtFilePath"
        Me.cbtFilePath.Size = New System.Drawing.Size(32, 23)
        Me.cbtFilePath.TabIndex = 1
        '
        'lblFilePath
        '
        Me.lblFilePath.AutoSize = True
        Me.lblFilePath.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFilePath.Location = New System.Drawing.Point(72, 366)
        Me.lblFilePath.Name = "lblFilePath"
        Me.lblFilePath.Size = New System.Drawing.Size(153, 15)
        Me.lblFilePath.TabIndex = 53
        Me.lblFilePath.Text = "Location of transaction file:"
        '
        'txbFilePath
        '
        Me.txbFilePath.Location = New System.Drawing.Point(72, 382)
        Me.txbFilePath.Name = "txbFilePath"
        Me.txbFilePath.ReadOnly = True
        Me.txbFilePath.Size = New System.Drawing.Size(352, 20)
        Me.txbFilePath.TabIndex = 52
        Me.txbFilePath.TabStop = False
        '
        'cbtCancel
        '
        Me.cbtCancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cbtCancel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtCancel.Location = New System.Drawing.Point(401, 487)
        Me.cbtCancel.Name = "cbtCancel"
        Me.cbtCancel.Size = New System.Drawing.Size(75, 24)
        Me.cbtCancel.TabIndex = 4
        Me.cbtCancel.Text = "Cancel"
        '
        'cbtUpload
        '
        Me.cbtUpload.BackColor = System.Drawing.Color.LimeGreen
        Me.cbtUpload.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtUpload.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtUpload.Location = New System.Drawing.Point(305, 487)
        Me.cbtUpload.Name = "cbtUpload"
        Me.cbtUpload.Size = New System.Drawing.Size(75, 24)
        Me.cbtUpload.TabIndex = 3
        Me.cbtUpload.Text = "Import"
        Me.cbtUpload.UseVisualStyleBackColor = False
        '
        'lblAccount
        '
        Me.lblAccount.AutoSize = True
        Me.lblAccount.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAccount.Location = New System.Drawing.Point(73, 450)
        Me.lblAccount.Name = "lblAccount"
        Me.lblAccount.Size = New System.Drawing.Size(175, 15)
        Me.lblAccount.TabIndex = 55
        Me.lblAccount.Text = "Select account for transactions"
        '
        'cmbAccounts
        '
        Me.cmbAccounts.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAccounts.DropDownWidth = 300
        Me.cmbAccounts.Location = New System.Drawing.Point(257, 447)
        Me.cmbAccounts.Name = "cmbAccounts"
        Me.cmbAccounts.Size = New System.Drawing.Size(176, 21)
        Me.cmbAccounts.TabIndex = 2
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Filter = "Text files|*.txt|All files|*.*"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(40, 214)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(148, 15)
        Me.Label1.TabIndex = 56
        Me.Label1.Text = "Sample column structure:"
        '
        'chbLabelRow
        '
        Me.chbLabelRow.AutoSize = True
        Me.chbLabelRow.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chbLabelRow.Location = New System.Drawing.Point(317, 416)
        Me.chbLabelRow.Name = "chbLabelRow"
        Me.chbLabelRow.Size = New System.Drawing.Size(123, 19)
        Me.chbLabelRow.TabIndex = 57
        Me.chbLabelRow.Text = "Labels in first row"
        Me.chbLabelRow.UseVisualStyleBackColor = True
        '
        'lblOptional1
        '
        Me.lblOptional1.AutoSize = True
        Me.lblOptional1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOptional1.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.lblOptional1.Location = New System.Drawing.Point(403, 215)
        Me.lblOptional1.Name = "lblOptional1"
        Me.lblOptional1.Size = New System.Drawing.Size(59, 15)
        Me.lblOptional1.TabIndex = 58
        Me.lblOptional1.Text = "(optional)"
        '
        'lblOptional2
        '
        Me.lblOptional2.AutoSize = True
        Me.lblOptional2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOptional2.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.lblOptional2.Location = New System.Drawing.Point(469, 215)
        Me.lblOptional2.Name = "lblOptional2"
        Me.lblOptional2.Size = New System.Drawing.Size(59, 15)
        Me.lblOptional2.TabIndex = 59
        Me.lblOptional2.Text = "(optional)"
        '
        'UploadTXT
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(544, 529)
        Me.Controls.Add(Me.cmbAccounts)
        Me.Controls.Add(Me.cbtFilePath)
        Me.Controls.Add(Me.txbFilePath)
        Me.Controls.Add(Me.cbtCancel)
        Me.Controls.Add(Me.cbtUpload)
        Me.Controls.Add(Me.pcbTemplate)
        Me.Controls.Add(Me.lblInstructions)
        Me.Controls.Add(Me.chbLabelRow)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblAccount)
        Me.Controls.Add(Me.lblFilePath)
        Me.Controls.Add(Me.lblOptional1)
        Me.Controls.Add(Me.lblOptional2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "UploadTXT"
        Me.ShowInTaskbar = False
        Me.Text = "Import .TXT Transactions"
        CType(Me.pcbTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
