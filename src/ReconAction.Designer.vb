<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReconAction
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ReconAction))
        Me.cbtOption3 = New System.Windows.Forms.Button
        Me.cbtOption2 = New System.Windows.Forms.Button
        Me.cbtOption1 = New System.Windows.Forms.Button
        Me.rtbInstructions = New System.Windows.Forms.RichTextBox
        Me.SuspendLayout()
        '
        'cbtOption3
        '
        Me.cbtOption3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cbtOption3.BackColor = System.Drawing.SystemColors.ControlDark
        Me.cbtOption3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtOption3.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cbtOption3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtOption3.Location = New System.Drawing.Point(60, 155)
        Me.cbtOption3.Name = "cbtOption3"
        Me.cbtOption3.Size = New System.Drawing.Size(326, 27)
        Me.cbtOption3.TabIndex = 8
        Me.cbtOption3.Text = "3. Search Transactions"
        Me.cbtOption3.UseVisualStyleBackColor = False
        '
        'cbtOption2
        '
        Me.cbtOption2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cbtOption2.BackColor = System.Drawing.SystemColors.ControlDark
        Me.cbtOption2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtOption2.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cbtOption2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtOption2.Location = New System.Drawing.Point(60, 115)
        Me.cbtOption2.Name = "cbtOption2"
        Me.cbtOption2.Size = New System.Drawing.Size(326, 27)
        Me.cbtOption2.TabIndex = 7
        Me.cbtOption2.Text = "2. Post Transactions"
        Me.cbtOption2.UseVisualStyleBackColor = False
        '
        'cbtOption1
        '
        Me.cbtOption1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cbtOption1.BackColor = System.Drawing.SystemColors.ControlDark
        Me.cbtOption1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtOption1.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cbtOption1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtOption1.Location = New System.Drawing.Point(60, 75)
        Me.cbtOption1.Name = "cbtOption1"
        Me.cbtOption1.Size = New System.Drawing.Size(326, 27)
        Me.cbtOption1.TabIndex = 6
        Me.cbtOption1.Text = "1. Adjust Expenses in Budget Manager"
        Me.cbtOption1.UseVisualStyleBackColor = False
        '
        'rtbInstructions
        '
        Me.rtbInstructions.BackColor = System.Drawing.SystemColors.Control
        Me.rtbInstructions.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rtbInstructions.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtbInstructions.Location = New System.Drawing.Point(14, 19)
        Me.rtbInstructions.Name = "rtbInstructions"
        Me.rtbInstructions.ReadOnly = True
        Me.rtbInstructions.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.rtbInstructions.Size = New System.Drawing.Size(416, 50)
        Me.rtbInstructions.TabIndex = 10
        Me.rtbInstructions.TabStop = False
        Me.rtbInstructions.Text = "Expenses don't match outflow..."
        '
        'ReconAction
        '
        Me.AcceptButton = Me.cbtOption1
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(442, 203)
        Me.Controls.Add(Me.rtbInstructions)
        Me.Controls.Add(Me.cbtOption3)
        Me.Controls.Add(Me.cbtOption2)
        Me.Controls.Add(Me.cbtOption1)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ReconAction"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Adjusting the Reconciliation"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cbtOption3 As System.Windows.Forms.Button
    Friend WithEvents cbtOption2 As System.Windows.Forms.Button
    Friend WithEvents cbtOption1 As System.Windows.Forms.Button
    Friend WithEvents rtbInstructions As System.Windows.Forms.RichTextBox

End Class
