<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BeginPrompt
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BeginPrompt))
        Me.rtbInstructions = New System.Windows.Forms.RichTextBox
        Me.cmbClose = New System.Windows.Forms.Button
        Me.pnlMain = New System.Windows.Forms.Panel
        Me.pnlMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'rtbInstructions
        '
        Me.rtbInstructions.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rtbInstructions.BackColor = System.Drawing.Color.Khaki
        Me.rtbInstructions.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rtbInstructions.Cursor = System.Windows.Forms.Cursors.Default
        Me.rtbInstructions.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtbInstructions.Location = New System.Drawing.Point(18, 18)
        Me.rtbInstructions.Name = "rtbInstructions"
        Me.rtbInstructions.ReadOnly = True
        Me.rtbInstructions.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.rtbInstructions.Size = New System.Drawing.Size(416, 349)
        Me.rtbInstructions.TabIndex = 1
        Me.rtbInstructions.Text = "Congratulations!  Your budget is now ready to use."
        '
        'cmbClose
        '
        Me.cmbClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmbClose.Location = New System.Drawing.Point(324, 373)
        Me.cmbClose.Name = "cmbClose"
        Me.cmbClose.Size = New System.Drawing.Size(103, 23)
        Me.cmbClose.TabIndex = 0
        Me.cmbClose.Text = "Close Intro"
        Me.cmbClose.UseVisualStyleBackColor = True
        '
        'pnlMain
        '
        Me.pnlMain.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.pnlMain.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlMain.Controls.Add(Me.cmbClose)
        Me.pnlMain.Controls.Add(Me.rtbInstructions)
        Me.pnlMain.Location = New System.Drawing.Point(5, 5)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(458, 406)
        Me.pnlMain.TabIndex = 2
        '
        'BeginPrompt
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.Khaki
        Me.ClientSize = New System.Drawing.Size(468, 416)
        Me.Controls.Add(Me.pnlMain)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(50, 40)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "BeginPrompt"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Intro"
        Me.pnlMain.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents rtbInstructions As System.Windows.Forms.RichTextBox
    Friend WithEvents cmbClose As System.Windows.Forms.Button
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
End Class
