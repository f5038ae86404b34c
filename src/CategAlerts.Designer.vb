<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CategAlerts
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
        Me.lblBalHeader = New System.Windows.Forms.Label()
        Me.lblCatHeader = New System.Windows.Forms.Label()
        Me.lblBalance = New System.Windows.Forms.Label()
        Me.lblCategory = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lblBalHeader
        '
        Me.lblBalHeader.AutoSize = True
        Me.lblBalHeader.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBalHeader.Location = New System.Drawing.Point(141, 15)
        Me.lblBalHeader.Name = "lblBalHeader"
        Me.lblBalHeader.Size = New System.Drawing.Size(52, 15)
        Me.lblBalHeader.TabIndex = 8
        Me.lblBalHeader.Text = "Balance"
        '
        'lblCatHeader
        '
        Me.lblCatHeader.AutoSize = True
        Me.lblCatHeader.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCatHeader.Location = New System.Drawing.Point(13, 15)
        Me.lblCatHeader.Name = "lblCatHeader"
        Me.lblCatHeader.Size = New System.Drawing.Size(56, 15)
        Me.lblCatHeader.TabIndex = 7
        Me.lblCatHeader.Text = "Category"
        '
        'lblBalance
        '
        Me.lblBalance.AutoSize = True
        Me.lblBalance.ForeColor = System.Drawing.Color.Red
        Me.lblBalance.Location = New System.Drawing.Point(141, 43)
        Me.lblBalance.MaximumSize = New System.Drawing.Size(90, 0)
        Me.lblBalance.Name = "lblBalance"
        Me.lblBalance.Size = New System.Drawing.Size(52, 15)
        Me.lblBalance.TabIndex = 6
        Me.lblBalance.Text = "Balance"
        '
        'lblCategory
        '
        Me.lblCategory.AutoSize = True
        Me.lblCategory.ForeColor = System.Drawing.Color.Red
        Me.lblCategory.Location = New System.Drawing.Point(13, 43)
        Me.lblCategory.MaximumSize = New System.Drawing.Size(120, 0)
        Me.lblCategory.Name = "lblCategory"
        Me.lblCategory.Size = New System.Drawing.Size(56, 15)
        Me.lblCategory.TabIndex = 5
        Me.lblCategory.Text = "Category"
        '
        'CategAlerts
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.PeachPuff
        Me.ClientSize = New System.Drawing.Size(228, 56)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblBalHeader)
        Me.Controls.Add(Me.lblCatHeader)
        Me.Controls.Add(Me.lblBalance)
        Me.Controls.Add(Me.lblCategory)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(100, 100)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CategAlerts"
        Me.Padding = New System.Windows.Forms.Padding(0, 0, 15, 15)
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "     ***   ALERTS   ***"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblBalHeader As System.Windows.Forms.Label
    Friend WithEvents lblCatHeader As System.Windows.Forms.Label
    Friend WithEvents lblBalance As System.Windows.Forms.Label
    Friend WithEvents lblCategory As System.Windows.Forms.Label

End Class
