<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GetUserInfo
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents txbName As System.Windows.Forms.TextBox
    Friend WithEvents cbtContinue As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(GetUserInfo))
        Me.lblName = New System.Windows.Forms.Label
        Me.txbName = New System.Windows.Forms.TextBox
        Me.cbtContinue = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblName.Location = New System.Drawing.Point(32, 26)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(71, 15)
        Me.lblName.TabIndex = 0
        Me.lblName.Text = "User Name"
        '
        'txbName
        '
        Me.txbName.Location = New System.Drawing.Point(120, 24)
        Me.txbName.Name = "txbName"
        Me.txbName.Size = New System.Drawing.Size(296, 21)
        Me.txbName.TabIndex = 1
        '
        'cbtContinue
        '
        Me.cbtContinue.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtContinue.Location = New System.Drawing.Point(301, 71)
        Me.cbtContinue.Name = "cbtContinue"
        Me.cbtContinue.Size = New System.Drawing.Size(94, 24)
        Me.cbtContinue.TabIndex = 3
        Me.cbtContinue.Text = "OK"
        Me.cbtContinue.UseVisualStyleBackColor = True
        '
        'GetUserInfo
        '
        Me.AcceptButton = Me.cbtContinue
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(464, 116)
        Me.Controls.Add(Me.cbtContinue)
        Me.Controls.Add(Me.txbName)
        Me.Controls.Add(Me.lblName)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "GetUserInfo"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Initial Setup - User Info"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
