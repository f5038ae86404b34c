<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CategNew
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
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
    Friend WithEvents lblCycle As System.Windows.Forms.Label
    Friend WithEvents cmbCycle As System.Windows.Forms.ComboBox
    Friend WithEvents cbtCalculator As System.Windows.Forms.Button
    Friend WithEvents cmbPeriodicity As System.Windows.Forms.ComboBox
    Friend WithEvents txbPerAllot As System.Windows.Forms.TextBox
    Friend WithEvents lblPeriodicity As System.Windows.Forms.Label
    Friend WithEvents lblPerAllotment As System.Windows.Forms.Label
    Friend WithEvents cbtCancel As System.Windows.Forms.Button
    Friend WithEvents cbtSave As System.Windows.Forms.Button
    Friend WithEvents chbPreferred As System.Windows.Forms.CheckBox
    Friend WithEvents lblNotes As System.Windows.Forms.Label
    Friend WithEvents txbCatNotes As System.Windows.Forms.TextBox
    Friend WithEvents rbtIncome As System.Windows.Forms.RadioButton
    Friend WithEvents rbtExpense As System.Windows.Forms.RadioButton
    Friend WithEvents lblCatDesc As System.Windows.Forms.Label
    Friend WithEvents txbCatDesc As System.Windows.Forms.TextBox
    Friend WithEvents lblCatName As System.Windows.Forms.Label
    Friend WithEvents txbCatName As System.Windows.Forms.TextBox
    Friend WithEvents grbAcctType As System.Windows.Forms.GroupBox
    Friend WithEvents txbLowBalance As System.Windows.Forms.TextBox
    Friend WithEvents lblLowBalance As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CategNew))
        Me.lblCycle = New System.Windows.Forms.Label
        Me.cmbCycle = New System.Windows.Forms.ComboBox
        Me.cbtCalculator = New System.Windows.Forms.Button
        Me.cmbPeriodicity = New System.Windows.Forms.ComboBox
        Me.txbPerAllot = New System.Windows.Forms.TextBox
        Me.lblPeriodicity = New System.Windows.Forms.Label
        Me.lblPerAllotment = New System.Windows.Forms.Label
        Me.cbtCancel = New System.Windows.Forms.Button
        Me.cbtSave = New System.Windows.Forms.Button
        Me.chbPreferred = New System.Windows.Forms.CheckBox
        Me.lblNotes = New System.Windows.Forms.Label
        Me.txbCatNotes = New System.Windows.Forms.TextBox
        Me.rbtIncome = New System.Windows.Forms.RadioButton
        Me.rbtExpense = New System.Windows.Forms.RadioButton
        Me.lblCatDesc = New System.Windows.Forms.Label
        Me.txbCatDesc = New System.Windows.Forms.TextBox
        Me.lblCatName = New System.Windows.Forms.Label
        Me.txbCatName = New System.Windows.Forms.TextBox
        Me.grbAcctType = New System.Windows.Forms.GroupBox
        Me.txbLowBalance = New System.Windows.Forms.TextBox
        Me.lblLowBalance = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lblCycle
        '
        Me.lblCycle.AutoSize = True
        Me.lblCycle.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCycle.Location = New System.Drawing.Point(304, 166)
        Me.lblCycle.Name = "lblCycle"
        Me.lblCycle.Size = New System.Drawing.Size(125, 15)
        Me.lblCycle.TabIndex = 103
        Me.lblCycle.Text = "Start of biweekly cycle"
        '
        'cmbCycle
        '
        Me.cmbCycle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCycle.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCycle.Items.AddRange(New Object() {"Current week", "Next week"})
        Me.cmbCycle.Location = New System.Drawing.Point(303, 184)
        Me.cmbCycle.Name = "cmbCycle"
        Me.cmbCycle.Size = New System.Drawing.Size(121, 23)
        Me.cmbCycle.TabIndex = 5
        '
        'cbtCalculator
        '
        Me.cbtCalculator.Image = CType(resources.GetObject("cbtCalculator.Image"), System.Drawing.Image)
        Me.cbtCalculator.Location = New System.Drawing.Point(464, 177)
        Me.cbtCalculator.Name = "cbtCalculator"
        Me.cbtCalculator.Size = New System.Drawing.Size(32, 32)
        Me.cbtCalculator.TabIndex = 102
        Me.cbtCalculator.TabStop = False
        '
        'cmbPeriodicity
        '
        Me.cmbPeriodicity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPeriodicity.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPeriodicity.Location = New System.Drawing.Point(176, 184)
        Me.cmbPeriodicity.Name = "cmbPeriodicity"
        Me.cmbPeriodicity.Size = New System.Drawing.Size(121, 23)
        Me.cmbPeriodicity.TabIndex = 4
        '
        'txbPerAllot
        '
        Me.txbPerAllot.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txbPerAllot.Location = New System.Drawing.Point(32, 184)
        Me.txbPerAllot.Name = "txbPerAllot"
        Me.txbPerAllot.Size = New System.Drawing.Size(100, 21)
        Me.txbPerAllot.TabIndex = 3
        '
        'lblPeriodicity
        '
        Me.lblPeriodicity.AutoSize = True
        Me.lblPeriodicity.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPeriodicity.Location = New System.Drawing.Point(176, 166)
        Me.lblPeriodicity.Name = "lblPeriodicity"
        Me.lblPeriodicity.Size = New System.Drawing.Size(63, 15)
        Me.lblPeriodicity.TabIndex = 101
        Me.lblPeriodicity.Text = "Periodicity"
        '
        'lblPerAllotment
        '
        Me.lblPerAllotment.AutoSize = True
        Me.lblPerAllotment.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPerAllotment.Location = New System.Drawing.Point(32, 166)
        Me.lblPerAllotment.Name = "lblPerAllotment"
        Me.lblPerAllotment.Size = New System.Drawing.Size(115, 15)
        Me.lblPerAllotment.TabIndex = 100
        Me.lblPerAllotment.Text = "Periodical Allotment"
        '
        'cbtCancel
        '
        Me.cbtCancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cbtCancel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtCancel.Location = New System.Drawing.Point(383, 304)
        Me.cbtCancel.Name = "cbtCancel"
        Me.cbtCancel.Size = New System.Drawing.Size(75, 24)
        Me.cbtCancel.TabIndex = 9
        Me.cbtCancel.Text = "Cancel"
        '
        'cbtSave
        '
        Me.cbtSave.BackColor = System.Drawing.Color.LimeGreen
        Me.cbtSave.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtSave.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtSave.Location = New System.Drawing.Point(272, 304)
        Me.cbtSave.Name = "cbtSave"
        Me.cbtSave.Size = New System.Drawing.Size(75, 24)
        Me.cbtSave.TabIndex = 8
        Me.cbtSave.Text = "Save"
        Me.cbtSave.UseVisualStyleBackColor = False
        '
        'chbPreferred
        '
        Me.chbPreferred.AutoSize = True
        Me.chbPreferred.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chbPreferred.Location = New System.Drawing.Point(336, 88)
        Me.chbPreferred.Name = "chbPreferred"
        Me.chbPreferred.Size = New System.Drawing.Size(77, 19)
        Me.chbPreferred.TabIndex = 95
        Me.chbPreferred.TabStop = False
        Me.chbPreferred.Text = "Preferred"
        '
        'lblNotes
        '
        Me.lblNotes.AutoSize = True
        Me.lblNotes.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNotes.Location = New System.Drawing.Point(32, 214)
        Me.lblNotes.Name = "lblNotes"
        Me.lblNotes.Size = New System.Drawing.Size(95, 15)
        Me.lblNotes.TabIndex = 99
        Me.lblNotes.Text = "Notes (optional)"
        '
        'txbCatNotes
        '
        Me.txbCatNotes.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txbCatNotes.Location = New System.Drawing.Point(32, 232)
        Me.txbCatNotes.MaxLength = 250
        Me.txbCatNotes.Multiline = True
        Me.txbCatNotes.Name = "txbCatNotes"
        Me.txbCatNotes.Size = New System.Drawing.Size(464, 48)
        Me.txbCatNotes.TabIndex = 6
        '
        'rbtIncome
        '
        Me.rbtIncome.AutoSize = True
        Me.rbtIncome.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbtIncome.Location = New System.Drawing.Point(208, 28)
        Me.rbtIncome.Name = "rbtIncome"
        Me.rbtIncome.Size = New System.Drawing.Size(118, 19)
        Me.rbtIncome.TabIndex = 94
        Me.rbtIncome.Text = "Income Category"
        '
        'rbtExpense
        '
        Me.rbtExpense.AutoSize = True
        Me.rbtExpense.Checked = True
        Me.rbtExpense.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbtExpense.Location = New System.Drawing.Point(64, 28)
        Me.rbtExpense.Name = "rbtExpense"
        Me.rbtExpense.Size = New System.Drawing.Size(125, 19)
        Me.rbtExpense.TabIndex = 15
        Me.rbtExpense.TabStop = True
        Me.rbtExpense.Text = "Expense Category"
        '
        'lblCatDesc
        '
        Me.lblCatDesc.AutoSize = True
        Me.lblCatDesc.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCatDesc.Location = New System.Drawing.Point(32, 118)
        Me.lblCatDesc.Name = "lblCatDesc"
        Me.lblCatDesc.Size = New System.Drawing.Size(177, 15)
        Me.lblCatDesc.TabIndex = 98
        Me.lblCatDesc.Text = "Category Description (optional)"
        '
        'txbCatDesc
        '
        Me.txbCatDesc.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txbCatDesc.Location = New System.Drawing.Point(32, 136)
        Me.txbCatDesc.MaxLength = 90
        Me.txbCatDesc.Name = "txbCatDesc"
        Me.txbCatDesc.Size = New System.Drawing.Size(464, 21)
        Me.txbCatDesc.TabIndex = 2
        '
        'lblCatName
        '
        Me.lblCatName.AutoSize = True
        Me.lblCatName.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCatName.Location = New System.Drawing.Point(32, 70)
        Me.lblCatName.Name = "lblCatName"
        Me.lblCatName.Size = New System.Drawing.Size(93, 15)
        Me.lblCatName.TabIndex = 97
        Me.lblCatName.Text = "Category Name"
        '
        'txbCatName
        '
        Me.txbCatName.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txbCatName.Location = New System.Drawing.Point(32, 88)
        Me.txbCatName.MaxLength = 50
        Me.txbCatName.Name = "txbCatName"
        Me.txbCatName.Size = New System.Drawing.Size(256, 21)
        Me.txbCatName.TabIndex = 1
        '
        'grbAcctType
        '
        Me.grbAcctType.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grbAcctType.Location = New System.Drawing.Point(40, 12)
        Me.grbAcctType.Name = "grbAcctType"
        Me.grbAcctType.Size = New System.Drawing.Size(312, 48)
        Me.grbAcctType.TabIndex = 96
        Me.grbAcctType.TabStop = False
        Me.grbAcctType.Visible = False
        '
        'txbLowBalance
        '
        Me.txbLowBalance.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txbLowBalance.Location = New System.Drawing.Point(32, 306)
        Me.txbLowBalance.MaxLength = 50
        Me.txbLowBalance.Name = "txbLowBalance"
        Me.txbLowBalance.Size = New System.Drawing.Size(120, 21)
        Me.txbLowBalance.TabIndex = 7
        '
        'lblLowBalance
        '
        Me.lblLowBalance.AutoSize = True
        Me.lblLowBalance.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLowBalance.Location = New System.Drawing.Point(32, 289)
        Me.lblLowBalance.Name = "lblLowBalance"
        Me.lblLowBalance.Size = New System.Drawing.Size(159, 15)
        Me.lblLowBalance.TabIndex = 105
        Me.lblLowBalance.Text = "Low Balance Alert (optional)"
        '
        'CategNew
        '
        Me.AcceptButton = Me.cbtSave
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.cbtCancel
        Me.ClientSize = New System.Drawing.Size(536, 348)
        Me.Controls.Add(Me.txbLowBalance)
        Me.Controls.Add(Me.lblLowBalance)
        Me.Controls.Add(Me.lblCycle)
        Me.Controls.Add(Me.cmbCycle)
        Me.Controls.Add(Me.cbtCalculator)
        Me.Controls.Add(Me.cmbPeriodicity)
        Me.Controls.Add(Me.txbPerAllot)
        Me.Controls.Add(Me.lblPeriodicity)
        Me.Controls.Add(Me.lblPerAllotment)
        Me.Controls.Add(Me.cbtCancel)
        Me.Controls.Add(Me.cbtSave)
        Me.Controls.Add(Me.chbPreferred)
        Me.Controls.Add(Me.lblNotes)
        Me.Controls.Add(Me.txbCatNotes)
        Me.Controls.Add(Me.rbtIncome)
        Me.Controls.Add(Me.rbtExpense)
        Me.Controls.Add(Me.lblCatDesc)
        Me.Controls.Add(Me.txbCatDesc)
        Me.Controls.Add(Me.lblCatName)
        Me.Controls.Add(Me.txbCatName)
        Me.Controls.Add(Me.grbAcctType)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CategNew"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "New Category"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
