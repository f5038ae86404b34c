<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OFXBankList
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(OFXBankList))
        Me.cbtClose = New System.Windows.Forms.Button
        Me.cbtSelect = New System.Windows.Forms.Button
        Me.lblInstructions = New System.Windows.Forms.Label
        Me.lsbBanks = New System.Windows.Forms.ListBox
        Me.cbtReport = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'cbtClose
        '
        Me.cbtClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cbtClose.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtClose.Location = New System.Drawing.Point(269, 475)
        Me.cbtClose.Name = "cbtClose"
        Me.cbtClose.Size = New System.Drawing.Size(75, 24)
        Me.cbtClose.TabIndex = 23
        Me.cbtClose.Text = "Cancel"
        '
        'cbtSelect
        '
        Me.cbtSelect.BackColor = System.Drawing.Color.LimeGreen
        Me.cbtSelect.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtSelect.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtSelect.Location = New System.Drawing.Point(59, 475)
        Me.cbtSelect.Name = "cbtSelect"
        Me.cbtSelect.Size = New System.Drawing.Size(75, 24)
        Me.cbtSelect.TabIndex = 22
        Me.cbtSelect.Text = "Select"
        Me.cbtSelect.UseVisualStyleBackColor = False
        '
        'lblInstructions
        '
        Me.lblInstructions.Location = New System.Drawing.Point(22, 21)
        Me.lblInstructions.Name = "lblInstructions"
        Me.lblInstructions.Size = New System.Drawing.Size(383, 124)
        Me.lblInstructions.TabIndex = 24
        Me.lblInstructions.Text = resources.GetString("lblInstructions.Text")
        '
        'lsbBanks
        '
        Me.lsbBanks.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lsbBanks.FormattingEnabled = True
        Me.lsbBanks.ItemHeight = 16
        Me.lsbBanks.Location = New System.Drawing.Point(84, 148)
        Me.lsbBanks.Name = "lsbBanks"
        Me.lsbBanks.Size = New System.Drawing.Size(251, 308)
        Me.lsbBanks.TabIndex = 25
        '
        'cbtReport
        '
        Me.cbtReport.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtReport.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtReport.Location = New System.Drawing.Point(163, 475)
        Me.cbtReport.Name = "cbtReport"
        Me.cbtReport.Size = New System.Drawing.Size(75, 24)
        Me.cbtReport.TabIndex = 26
        Me.cbtReport.Text = "Report"
        '
        'OFXBankList
        '
        Me.AcceptButton = Me.cbtSelect
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.cbtClose
        Me.ClientSize = New System.Drawing.Size(425, 517)
        Me.Controls.Add(Me.cbtReport)
        Me.Controls.Add(Me.lsbBanks)
        Me.Controls.Add(Me.lblInstructions)
        Me.Controls.Add(Me.cbtClose)
        Me.Controls.Add(Me.cbtSelect)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "OFXBankList"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "AutoSync Banks"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cbtClose As System.Windows.Forms.Button
    Friend WithEvents cbtSelect As System.Windows.Forms.Button
    Friend WithEvents lblInstructions As System.Windows.Forms.Label
    Friend WithEvents lsbBanks As System.Windows.Forms.ListBox
    Friend WithEvents cbtReport As System.Windows.Forms.Button
End Class
