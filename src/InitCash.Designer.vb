<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InitCash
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

    Friend WithEvents lblCash As System.Windows.Forms.Label
    Friend WithEvents txbCash As System.Windows.Forms.TextBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblCash = New System.Windows.Forms.Label
        Me.txbCash = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'lblCash
        '
        Me.lblCash.AutoSize = True
        Me.lblCash.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCash.Location = New System.Drawing.Point(136, 211)
        Me.lblCash.Name = "lblCash"
        Me.lblCash.Size = New System.Drawing.Size(84, 16)
        Me.lblCash.TabIndex = 0
        Me.lblCash.Text = "Total Cash:"
        Me.lblCash.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txbCash
        '
        Me.txbCash.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txbCash.Location = New System.Drawing.Point(224, 208)
        Me.txbCash.Name = "txbCash"
        Me.txbCash.Size = New System.Drawing.Size(144, 22)
        Me.txbCash.TabIndex = 1
        Me.txbCash.Text = "$0.00"
        Me.txbCash.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'InitCash
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(520, 488)
        Me.ControlBox = False
        Me.Controls.Add(Me.txbCash)
        Me.Controls.Add(Me.lblCash)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Location = New System.Drawing.Point(15, 13)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(520, 488)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(520, 488)
        Me.Name = "InitCash"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Cash"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
