<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HistoryDates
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

    Friend WithEvents cbtCancel As System.Windows.Forms.Button
    Friend WithEvents cbtOK As System.Windows.Forms.Button
    Friend WithEvents lblCommand As System.Windows.Forms.Label
    Friend WithEvents txbDateFrom As System.Windows.Forms.TextBox
    Friend WithEvents txbDateTo As System.Windows.Forms.TextBox
    Friend WithEvents lblFrom As System.Windows.Forms.Label
    Friend WithEvents lblTo As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(HistoryDates))
        Me.cbtCancel = New System.Windows.Forms.Button
        Me.cbtOK = New System.Windows.Forms.Button
        Me.txbDateFrom = New System.Windows.Forms.TextBox
        Me.lblCommand = New System.Windows.Forms.Label
        Me.txbDateTo = New System.Windows.Forms.TextBox
        Me.lblFrom = New System.Windows.Forms.Label
        Me.lblTo = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'cbtCancel
        '
        Me.cbtCancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cbtCancel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtCancel.Location = New System.Drawing.Point(263, 80)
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
        Me.cbtOK.Location = New System.Drawing.Point(167, 80)
        Me.cbtOK.Name = "cbtOK"
        Me.cbtOK.Size = New System.Drawing.Size(75, 24)
        Me.cbtOK.TabIndex = 6
        Me.cbtOK.Text = "OK"
        Me.cbtOK.UseVisualStyleBackColor = False
        '
        'txbDateFrom
        '
        Me.txbDateFrom.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txbDateFrom.Location = New System.Drawing.Point(72, 40)
        Me.txbDateFrom.Name = "txbDateFrom"
        Me.txbDateFrom.Size = New System.Drawing.Size(100, 21)
        Me.txbDateFrom.TabIndex = 5
        '
        'lblCommand
        '
        Me.lblCommand.AutoSize = True
        Me.lblCommand.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCommand.Location = New System.Drawing.Point(24, 16)
        Me.lblCommand.Name = "lblCommand"
        Me.lblCommand.Size = New System.Drawing.Size(247, 15)
        Me.lblCommand.TabIndex = 4
        Me.lblCommand.Text = "Enter the start and end dates of the analysis"
        '
        'txbDateTo
        '
        Me.txbDateTo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txbDateTo.Location = New System.Drawing.Point(232, 40)
        Me.txbDateTo.Name = "txbDateTo"
        Me.txbDateTo.Size = New System.Drawing.Size(100, 21)
        Me.txbDateTo.TabIndex = 8
        '
        'lblFrom
        '
        Me.lblFrom.AutoSize = True
        Me.lblFrom.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFrom.Location = New System.Drawing.Point(24, 41)
        Me.lblFrom.Name = "lblFrom"
        Me.lblFrom.Size = New System.Drawing.Size(36, 15)
        Me.lblFrom.TabIndex = 9
        Me.lblFrom.Text = "From"
        '
        'lblTo
        '
        Me.lblTo.AutoSize = True
        Me.lblTo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTo.Location = New System.Drawing.Point(198, 41)
        Me.lblTo.Name = "lblTo"
        Me.lblTo.Size = New System.Drawing.Size(20, 15)
        Me.lblTo.TabIndex = 10
        Me.lblTo.Text = "To"
        '
        'HistoryDates
        '
        Me.AcceptButton = Me.cbtOK
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.cbtCancel
        Me.ClientSize = New System.Drawing.Size(368, 122)
        Me.Controls.Add(Me.lblTo)
        Me.Controls.Add(Me.lblFrom)
        Me.Controls.Add(Me.txbDateTo)
        Me.Controls.Add(Me.cbtCancel)
        Me.Controls.Add(Me.cbtOK)
        Me.Controls.Add(Me.txbDateFrom)
        Me.Controls.Add(Me.lblCommand)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "HistoryDates"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "Define Data Range"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
