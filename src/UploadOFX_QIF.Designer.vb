<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UploadOFX_QIF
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
    Friend WithEvents lblInstructions As System.Windows.Forms.Label
    Friend WithEvents cmbAccounts As System.Windows.Forms.ComboBox
    Friend WithEvents cbtFilePath As System.Windows.Forms.Button
    Friend WithEvents txbFilePath As System.Windows.Forms.TextBox
    Friend WithEvents cbtCancel As System.Windows.Forms.Button
    Friend WithEvents cbtUpload As System.Windows.Forms.Button
    Friend WithEvents lblAccount As System.Windows.Forms.Label
    Friend WithEvents lblFilePath As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialogOFX As System.Windows.Forms.OpenFileDialog
    Friend WithEvents OpenFileDialogQIF As System.Windows.Forms.OpenFileDialog
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UploadOFX_QIF))
        Me.lblInstructions = New System.Windows.Forms.Label
        Me.cmbAccounts = New System.Windows.Forms.ComboBox
        Me.cbtFilePath = New System.Windows.Forms.Button
        Me.txbFilePath = New System.Windows.Forms.TextBox
        Me.cbtCancel = New System.Windows.Forms.Button
        Me.cbtUpload = New System.Windows.Forms.Button
        Me.lblAccount = New System.Windows.Forms.Label
        Me.lblFilePath = New System.Windows.Forms.Label
        Me.OpenFileDialogOFX = New System.Windows.Forms.OpenFileDialog
        Me.OpenFileDialogQIF = New System.Windows.Forms.OpenFileDialog
        Me.SuspendLayout()
        '
        'lblInstructions
        '
        Me.lblInstructions.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInstructions.Location = New System.Drawing.Point(31, 29)
        Me.lblInstructions.Name = "lblInstructions"
        Me.lblInstructions.Size = New System.Drawing.Size(474, 146)
        Me.lblInstructions.TabIndex = 74
        '
        'cmbAccounts
        '
        Me.cmbAccounts.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAccounts.DropDownWidth = 300
        Me.cmbAccounts.Location = New System.Drawing.Point(251, 257)
        Me.cmbAccounts.Name = "cmbAccounts"
        Me.cmbAccounts.Size = New System.Drawing.Size(176, 21)
        Me.cmbAccounts.TabIndex = 68
        '
        'cbtFilePath
        '
        Me.cbtFilePath.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtFilePath.Image = CType(resources.GetObject("cbtFilePath.Image"), System.Drawing.Image)
        Me.cbtFilePath.Location = New System.Drawing.Point(425, 211)
        Me.cbtFilePath.Name = "cbtFilePath"
        Me.cbtFilePath.Size = New System.Drawing.Size(32, 23)
        Me.cbtFilePath.TabIndex = 67
        '
        'txbFilePath
        '
        Me.txbFilePath.Location = New System.Drawing.Point(66, 213)
        Me.txbFilePath.Name = "txbFilePath"
        Me.txbFilePath.ReadOnly = True
        Me.txbFilePath.Size = New System.Drawing.Size(352, 20)
        Me.txbFilePath.TabIndex = 71
        Me.txbFilePath.TabStop = False
        '
        'cbtCancel
        '
        Me.cbtCancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cbtCancel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtCancel.Location = New System.Drawing.Point(395, 297)
        Me.cbtCancel.Name = "cbtCancel"
        Me.cbtCancel.Size = New System.Drawing.Size(75, 24)
        Me.cbtCancel.TabIndex = 70
        Me.cbtCancel.Text = "Cancel"
        '
        'cbtUpload
        '
        Me.cbtUpload.BackColor = System.Drawing.Color.LimeGreen
        Me.cbtUpload.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtUpload.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtUpload.Location = New System.Drawing.Point(299, 297)
        Me.cbtUpload.Name = "cbtUpload"
        Me.cbtUpload.Size = New System.Drawing.Size(75, 24)
        Me.cbtUpload.TabIndex = 69
        Me.cbtUpload.Text = "Import"
        Me.cbtUpload.UseVisualStyleBackColor = False
        '
        'lblAccount
        '
        Me.lblAccount.AutoSize = True
        Me.lblAccount.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAccount.Location = New System.Drawing.Point(67, 260)
        Me.lblAccount.Name = "lblAccount"
        Me.lblAccount.Size = New System.Drawing.Size(175, 15)
        Me.lblAccount.TabIndex = 73
        Me.lblAccount.Text = "Select account for transactions"
        '
        'lblFilePath
        '
        Me.lblFilePath.AutoSize = True
        Me.lblFilePath.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFilePath.Location = New System.Drawing.Point(66, 197)
        Me.lblFilePath.Name = "lblFilePath"
        Me.lblFilePath.Size = New System.Drawing.Size(153, 15)
        Me.lblFilePath.TabIndex = 72
        Me.lblFilePath.Text = "Location of transaction file:"
        '
        'OpenFileDialogOFX
        '
        Me.OpenFileDialogOFX.Filter = "OFX files|*.ofx;*.qfx|All files|*.*"
        '
        'OpenFileDialogQIF
        '
        Me.OpenFileDialogQIF.Filter = "Quicken files|*.qif|All files|*.*"
        '
        'UploadOFX_QIF
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(534, 346)
        Me.Controls.Add(Me.lblInstructions)
        Me.Controls.Add(Me.cmbAccounts)
        Me.Controls.Add(Me.cbtFilePath)
        Me.Controls.Add(Me.txbFilePath)
        Me.Controls.Add(Me.cbtCancel)
        Me.Controls.Add(Me.cbtUpload)
        Me.Controls.Add(Me.lblAccount)
        Me.Controls.Add(Me.lblFilePath)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "UploadOFX_QIF"
        Me.ShowInTaskbar = False
        Me.Text = "Import .OFX and .QFX transactions"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
