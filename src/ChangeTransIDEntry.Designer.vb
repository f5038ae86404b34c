<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ChangeTransIDEntry
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents lblInstuctions As System.Windows.Forms.Label
    Friend WithEvents cbtOK As System.Windows.Forms.Button
    Friend WithEvents cbtCancel As System.Windows.Forms.Button
    Friend WithEvents txbTransID As System.Windows.Forms.TextBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ChangeTransIDEntry))
        Me.lblInstuctions = New System.Windows.Forms.Label
        Me.txbTransID = New System.Windows.Forms.TextBox
        Me.cbtOK = New System.Windows.Forms.Button
        Me.cbtCancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblInstuctions
        '
        Me.lblInstuctions.AutoSize = True
        Me.lblInstuctions.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInstuctions.Location = New System.Drawing.Point(40, 24)
        Me.lblInstuctions.Name = "lblInstuctions"
        Me.lblInstuctions.Size = New System.Drawing.Size(172, 15)
        Me.lblInstuctions.TabIndex = 0
        Me.lblInstuctions.Text = "Enter transaction ID to change"
        '
        'txbTransID
        '
        Me.txbTransID.Location = New System.Drawing.Point(88, 48)
        Me.txbTransID.Name = "txbTransID"
        Me.txbTransID.Size = New System.Drawing.Size(120, 20)
        Me.txbTransID.TabIndex = 1
        '
        'cbtOK
        '
        Me.cbtOK.BackColor = System.Drawing.Color.CornflowerBlue
        Me.cbtOK.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtOK.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtOK.Location = New System.Drawing.Point(112, 85)
        Me.cbtOK.Name = "cbtOK"
        Me.cbtOK.Size = New System.Drawing.Size(75, 24)
        Me.cbtOK.TabIndex = 2
        Me.cbtOK.Text = "OK"
        Me.cbtOK.UseVisualStyleBackColor = False
        '
        'cbtCancel
        '
        Me.cbtCancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cbtCancel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtCancel.Location = New System.Drawing.Point(208, 85)
        Me.cbtCancel.Name = "cbtCancel"
        Me.cbtCancel.Size = New System.Drawing.Size(75, 24)
        Me.cbtCancel.TabIndex = 3
        Me.cbtCancel.Text = "Cancel"
        '
        'ChangeTransIDEntry
        '
        Me.AcceptButton = Me.cbtOK
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.cbtCancel
        Me.ClientSize = New System.Drawing.Size(296, 122)
        Me.Controls.Add(Me.cbtCancel)
        Me.Controls.Add(Me.cbtOK)
        Me.Controls.Add(Me.txbTransID)
        Me.Controls.Add(Me.lblInstuctions)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ChangeTransIDEntry"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Change Transaction"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
