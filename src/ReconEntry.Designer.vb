<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReconEntry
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ReconEntry))
        Me.txbCash = New System.Windows.Forms.TextBox
        Me.lblCash = New System.Windows.Forms.Label
        Me.cbtEIWizard = New System.Windows.Forms.Button
        Me.txbEarlyInc = New System.Windows.Forms.TextBox
        Me.lblEarlyInc = New System.Windows.Forms.Label
        Me.cbtContinue = New System.Windows.Forms.Button
        Me.cbtCancel = New System.Windows.Forms.Button
        Me.lblNote = New System.Windows.Forms.Label
        Me.lblCashDetail = New System.Windows.Forms.Label
        Me.lblIncomeDetail = New System.Windows.Forms.Label
        Me.lblNoteHelp = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'txbCash
        '
        Me.txbCash.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txbCash.Location = New System.Drawing.Point(218, 22)
        Me.txbCash.Name = "txbCash"
        Me.txbCash.Size = New System.Drawing.Size(112, 26)
        Me.txbCash.TabIndex = 1
        Me.txbCash.Text = "$0.00"
        Me.txbCash.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblCash
        '
        Me.lblCash.AutoSize = True
        Me.lblCash.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCash.Location = New System.Drawing.Point(39, 26)
        Me.lblCash.Name = "lblCash"
        Me.lblCash.Size = New System.Drawing.Size(122, 18)
        Me.lblCash.TabIndex = 123
        Me.lblCash.Text = "Enter Total Cash"
        Me.lblCash.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cbtEIWizard
        '
        Me.cbtEIWizard.BackColor = System.Drawing.Color.Yellow
        Me.cbtEIWizard.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtEIWizard.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtEIWizard.Location = New System.Drawing.Point(338, 68)
        Me.cbtEIWizard.Name = "cbtEIWizard"
        Me.cbtEIWizard.Size = New System.Drawing.Size(59, 24)
        Me.cbtEIWizard.TabIndex = 3
        Me.cbtEIWizard.TabStop = False
        Me.cbtEIWizard.Text = "Wizard"
        Me.cbtEIWizard.UseVisualStyleBackColor = False
        '
        'txbEarlyInc
        '
        Me.txbEarlyInc.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txbEarlyInc.Location = New System.Drawing.Point(218, 67)
        Me.txbEarlyInc.Name = "txbEarlyInc"
        Me.txbEarlyInc.Size = New System.Drawing.Size(112, 26)
        Me.txbEarlyInc.TabIndex = 2
        Me.txbEarlyInc.Text = "$0.00"
        Me.txbEarlyInc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblEarlyInc
        '
        Me.lblEarlyInc.AutoSize = True
        Me.lblEarlyInc.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEarlyInc.Location = New System.Drawing.Point(39, 71)
        Me.lblEarlyInc.Name = "lblEarlyInc"
        Me.lblEarlyInc.Size = New System.Drawing.Size(160, 18)
        Me.lblEarlyInc.TabIndex = 136
        Me.lblEarlyInc.Text = "Early (or Late) Income"
        Me.lblEarlyInc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cbtContinue
        '
        Me.cbtContinue.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbtContinue.BackColor = System.Drawing.Color.LimeGreen
        Me.cbtContinue.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtContinue.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtContinue.Location = New System.Drawing.Point(300, 183)
        Me.cbtContinue.Name = "cbtContinue"
        Me.cbtContinue.Size = New System.Drawing.Size(111, 28)
        Me.cbtContinue.TabIndex = 4
        Me.cbtContinue.Text = "Continue"
        Me.cbtContinue.UseVisualStyleBackColor = False
        '
        'cbtCancel
        '
        Me.cbtCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbtCancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cbtCancel.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtCancel.Location = New System.Drawing.Point(176, 183)
        Me.cbtCancel.Name = "cbtCancel"
        Me.cbtCancel.Size = New System.Drawing.Size(96, 28)
        Me.cbtCancel.TabIndex = 5
        Me.cbtCancel.Text = "Cancel"
        '
        'lblNote
        '
        Me.lblNote.Location = New System.Drawing.Point(39, 118)
        Me.lblNote.Name = "lblNote"
        Me.lblNote.Size = New System.Drawing.Size(372, 55)
        Me.lblNote.TabIndex = 137
        Me.lblNote.Text = "Before proceeding to the next step, be sure that all transfers of funds to and fr" & _
            "om Cash have been entered.  This is necessary to accurately calculate the total " & _
            "outflow of funds."
        '
        'lblCashDetail
        '
        Me.lblCashDetail.AutoSize = True
        Me.lblCashDetail.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCashDetail.Location = New System.Drawing.Point(68, 45)
        Me.lblCashDetail.Name = "lblCashDetail"
        Me.lblCashDetail.Size = New System.Drawing.Size(55, 14)
        Me.lblCashDetail.TabIndex = 138
        Me.lblCashDetail.Text = "(in wallet)"
        '
        'lblIncomeDetail
        '
        Me.lblIncomeDetail.AutoSize = True
        Me.lblIncomeDetail.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIncomeDetail.Location = New System.Drawing.Point(68, 90)
        Me.lblIncomeDetail.Name = "lblIncomeDetail"
        Me.lblIncomeDetail.Size = New System.Drawing.Size(70, 14)
        Me.lblIncomeDetail.TabIndex = 139
        Me.lblIncomeDetail.Text = "(use Wizard)"
        '
        'lblNoteHelp
        '
        Me.lblNoteHelp.AutoSize = True
        Me.lblNoteHelp.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblNoteHelp.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNoteHelp.ForeColor = System.Drawing.Color.Blue
        Me.lblNoteHelp.Location = New System.Drawing.Point(411, 118)
        Me.lblNoteHelp.Name = "lblNoteHelp"
        Me.lblNoteHelp.Size = New System.Drawing.Size(19, 19)
        Me.lblNoteHelp.TabIndex = 140
        Me.lblNoteHelp.Text = "?"
        '
        'ReconEntry
        '
        Me.AcceptButton = Me.cbtContinue
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.cbtCancel
        Me.ClientSize = New System.Drawing.Size(459, 229)
        Me.Controls.Add(Me.lblNoteHelp)
        Me.Controls.Add(Me.lblIncomeDetail)
        Me.Controls.Add(Me.lblCashDetail)
        Me.Controls.Add(Me.cbtContinue)
        Me.Controls.Add(Me.cbtCancel)
        Me.Controls.Add(Me.cbtEIWizard)
        Me.Controls.Add(Me.txbEarlyInc)
        Me.Controls.Add(Me.lblEarlyInc)
        Me.Controls.Add(Me.txbCash)
        Me.Controls.Add(Me.lblCash)
        Me.Controls.Add(Me.lblNote)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ReconEntry"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Budget Reconciliation - Enter Cash and Early Income"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txbCash As System.Windows.Forms.TextBox
    Friend WithEvents lblCash As System.Windows.Forms.Label
    Friend WithEvents cbtEIWizard As System.Windows.Forms.Button
    Friend WithEvents txbEarlyInc As System.Windows.Forms.TextBox
    Friend WithEvents lblEarlyInc As System.Windows.Forms.Label
    Friend WithEvents cbtContinue As System.Windows.Forms.Button
    Friend WithEvents cbtCancel As System.Windows.Forms.Button
    Friend WithEvents lblNote As System.Windows.Forms.Label
    Friend WithEvents lblCashDetail As System.Windows.Forms.Label
    Friend WithEvents lblIncomeDetail As System.Windows.Forms.Label
    Friend WithEvents lblNoteHelp As System.Windows.Forms.Label
End Class
