<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HelpView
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

    Friend WithEvents rtbDocView As System.Windows.Forms.RichTextBox
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(HelpView))
        Me.rtbDocView = New System.Windows.Forms.RichTextBox
        Me.SuspendLayout()
        '
        'rtbDocView
        '
        Me.rtbDocView.DetectUrls = False
        Me.rtbDocView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rtbDocView.Location = New System.Drawing.Point(0, 0)
        Me.rtbDocView.Name = "rtbDocView"
        Me.rtbDocView.ReadOnly = True
        Me.rtbDocView.Size = New System.Drawing.Size(737, 584)
        Me.rtbDocView.TabIndex = 0
        Me.rtbDocView.Text = ""
        '
        'HelpView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(737, 584)
        Me.Controls.Add(Me.rtbDocView)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "HelpView"
        Me.ShowInTaskbar = False
        Me.Text = "User Manual"
        Me.ResumeLayout(False)

    End Sub
End Class
