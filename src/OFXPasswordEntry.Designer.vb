<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OFXPasswordEntry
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(OFXPasswordEntry))
        Me.txbPsw = New System.Windows.Forms.TextBox
        Me.lblInstructions = New System.Windows.Forms.Label
        Me.cbtCancel = New System.Windows.Forms.Button
        Me.cbtOK = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'txbPsw
        '
        Me.txbPsw.Location = New System.Drawing.Point(62, 81)
        Me.txbPsw.Name = "txbPsw"
        Me.txbPsw.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txbPsw.Size = New System.Drawing.Size(115, 21)
        Me.txbPsw.TabIndex = 0
        '
        'lblInstructions
        '
        Me.lblInstructions.Location = New System.Drawing.Point(23, 21)
        Me.lblInstructions.Name = "lblInstructions"
        Me.lblInstructions.Size = New System.Drawing.Size(195, 57)
        Me.lblInstructions.TabIndex = 1
        Me.lblInstructions.Text = "Enter your Open Financial Exchange password for ..."
        '
        'cbtCancel
        '
        Me.cbtCancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cbtCancel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtCancel.Location = New System.Drawing.Point(122, 118)
        Me.cbtCancel.Name = "cbtCancel"
        Me.cbtCancel.Size = New System.Drawing.Size(75, 24)
        Me.cbtCancel.TabIndex = 7
        Me.cbtCancel.Text = "Cancel"
        '
        'cbtOK
        '
        Me.cbtOK.BackColor = System.Drawing.Color.LimeGreen
        Me.cbtOK.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtOK.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtOK.Location = New System.Drawing.Point(41, 118)
        Me.cbtOK.Name = "cbtOK"
        Me.cbtOK.Size = New System.Drawing.Size(75, 24)
        Me.cbtOK.TabIndex = 6
        Me.cbtOK.Text = "OK"
        Me.cbtOK.UseVisualStyleBackColor = False
        '
        'OFXPasswordEntry
        '
        Me.AcceptButton = Me.cbtOK
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.cbtCancel
        Me.ClientSize = New System.Drawing.Size(235, 154)
        Me.Controls.Add(Me.cbtCancel)
        Me.Controls.Add(Me.cbtOK)
        Me.Controls.Add(Me.lblInstructions)
        Me.Controls.Add(Me.txbPsw)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "OFXPasswordEntry"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Enter password"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txbPsw As System.Windows.Forms.TextBox
    Friend WithEvents lblInstructions As System.Windows.Forms.Label
    Friend WithEvents cbtCancel As System.Windows.Forms.Button
    Friend WithEvents cbtOK As System.Windows.Forms.Button
End Class
