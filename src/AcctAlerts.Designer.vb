<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AcctAlerts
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
        Me.lblAccount = New System.Windows.Forms.Label
        Me.lblBalance = New System.Windows.Forms.Label
        Me.lblBalHeader = New System.Windows.Forms.Label
        Me.lblActHeader = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lblAccount
        '
        Me.lblAccount.AutoSize = True
        Me.lblAccount.ForeColor = System.Drawing.Color.Red
        Me.lblAccount.Location = New System.Drawing.Point(13, 43)
        Me.lblAccount.MaximumSize = New System.Drawing.Size(120, 0)
        Me.lblAccount.Name = "lblAccount"
        Me.lblAccount.Size = New System.Drawing.Size(50, 15)
        Me.lblAccount.TabIndex = 1
        Me.lblAccount.Text = "Account"
        '
        'lblBalance
        '
        Me.lblBalance.AutoSize = True
        Me.lblBalance.ForeColor = System.Drawing.Color.Red
        Me.lblBalance.Location = New System.Drawing.Point(141, 43)
        Me.lblBalance.MaximumSize = New System.Drawing.Size(90, 0)
        Me.lblBalance.Name = "lblBalance"
        Me.lblBalance.Size = New System.Drawing.Size(52, 15)
        Me.lblBalance.TabIndex = 2
        Me.lblBalance.Text = "Balance"
        '
        'lblBalHeader
        '
        Me.lblBalHeader.AutoSize = True
        Me.lblBalHeader.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBalHeader.Location = New System.Drawing.Point(141, 15)
        Me.lblBalHeader.Name = "lblBalHeader"
        Me.lblBalHeader.Size = New System.Drawing.Size(52, 15)
        Me.lblBalHeader.TabIndex = 4
        Me.lblBalHeader.Text = "Balance"
        '
        'lblActHeader
        '
        Me.lblActHeader.AutoSize = True
        Me.lblActHeader.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblActHeader.Location = New System.Drawing.Point(13, 15)
        Me.lblActHeader.Name = "lblActHeader"
        Me.lblActHeader.Size = New System.Drawing.Size(50, 15)
        Me.lblActHeader.TabIndex = 3
        Me.lblActHeader.Text = "Account"
        '
        'Alerts
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(232, 60)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblBalHeader)
        Me.Controls.Add(Me.lblActHeader)
        Me.Controls.Add(Me.lblBalance)
        Me.Controls.Add(Me.lblAccount)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(50, 70)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Alerts"
        Me.Padding = New System.Windows.Forms.Padding(0, 0, 15, 15)
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "     ***   ALERTS   ***"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblAccount As System.Windows.Forms.Label
    Friend WithEvents lblBalance As System.Windows.Forms.Label
    Friend WithEvents lblBalHeader As System.Windows.Forms.Label
    Friend WithEvents lblActHeader As System.Windows.Forms.Label
End Class
