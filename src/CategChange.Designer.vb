<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CategChange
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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CategChange))
    Me.lblCycle = New System.Windows.Forms.Label
    Me.cmbCycle = New System.Windows.Forms.ComboBox
    Me.cbtCalculator = New System.Windows.Forms.Button
    Me.chbArchived = New System.Windows.Forms.CheckBox
    Me.txbCatType = New System.Windows.Forms.TextBox
    Me.txbPerAllot = New System.Windows.Forms.TextBox
    Me.txbCatNotes = New System.Windows.Forms.TextBox
    Me.txbCatDesc = New System.Windows.Forms.TextBox
    Me.txbCatName = New System.Windows.Forms.TextBox
    Me.lblCatType = New System.Windows.Forms.Label
    Me.cmbPeriodicity = New System.Windows.Forms.ComboBox
    Me.lblPeriodicity = New System.Windows.Forms.Label
    Me.lblPerAllotment = New System.Windows.Forms.Label
    Me.cbtCancel = New System.Windows.Forms.Button
    Me.cbtSave = New System.Windows.Forms.Button
    Me.chbPreferred = New System.Windows.Forms.CheckBox
    Me.lblNotes = New System.Windows.Forms.Label
    Me.lblCatDesc = New System.Windows.Forms.Label
    Me.lblCatName = New System.Windows.Forms.Label
    Me.txbLowBalance = New System.Windows.Forms.TextBox
    Me.lblLowBalance = New System.Windows.Forms.Label
    Me.SuspendLayout()
    '
    'lblCycle
    '
    Me.lblCycle.AutoSize = True
    Me.lblCycle.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblCycle.Location = New System.Drawing.Point(298, 159)
    Me.lblCycle.Name = "lblCycle"
    Me.lblCycle.Size = New System.Drawing.Size(125, 15)
    Me.lblCycle.TabIndex = 105
    Me.lblCycle.Text = "Start of biweekly cycle"
    '
    'cmbCycle
    '
    Me.cmbCycle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cmbCycle.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cmbCycle.Items.AddRange(New Object() {"Current week", "Next week"})
    Me.cmbCycle.Location = New System.Drawing.Point(297, 176)
    Me.cmbCycle.Name = "cmbCycle"
    Me.cmbCycle.Size = New System.Drawing.Size(121, 23)
    Me.cmbCycle.TabIndex = 5
    '
    'cbtCalculator
    '
    Me.cbtCalculator.Image = CType(resources.GetObject("cbtCalculator.Image"), System.Drawing.Image)
    Me.cbtCalculator.Location = New System.Drawing.Point(456, 169)
    Me.cbtCalculator.Name = "cbtCalculator"
    Me.cbtCalculator.Size = New System.Drawing.Size(32, 32)
    Me.cbtCalculator.TabIndex = 104
    Me.cbtCalculator.TabStop = False
    '
    'chbArchived
    '
    Me.chbArchived.AutoSize = True
    Me.chbArchived.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.chbArchived.Location = New System.Drawing.Point(328, 56)
    Me.chbArchived.Name = "chbArchived"
    Me.chbArchived.Size = New System.Drawing.Size(72, 19)
    Me.chbArchived.TabIndex = 103
    Me.chbArchived.TabStop = False
    Me.chbArchived.Text = "Archived"
    '
    'txbCatType
    '
    Me.txbCatType.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txbCatType.Location = New System.Drawing.Point(24, 32)
    Me.txbCatType.Name = "txbCatType"
    Me.txbCatType.ReadOnly = True
    Me.txbCatType.Size = New System.Drawing.Size(256, 21)
    Me.txbCatType.TabIndex = 101
    Me.txbCatType.TabStop = False
    '
    'txbPerAllot
    '
    Me.txbPerAllot.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txbPerAllot.Location = New System.Drawing.Point(24, 176)
    Me.txbPerAllot.Name = "txbPerAllot"
    Me.txbPerAllot.Size = New System.Drawing.Size(100, 21)
    Me.txbPerAllot.TabIndex = 3
    '
    'txbCatNotes
    '
    Me.txbCatNotes.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txbCatNotes.Location = New System.Drawing.Point(24, 224)
    Me.txbCatNotes.MaxLength = 250
    Me.txbCatNotes.Multiline = True
    Me.txbCatNotes.Name = "txbCatNotes"
    Me.txbCatNotes.Size = New System.Drawing.Size(464, 48)
    Me.txbCatNotes.TabIndex = 6
    '
    'txbCatDesc
    '
    Me.txbCatDesc.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txbCatDesc.Location = New System.Drawing.Point(24, 128)
    Me.txbCatDesc.MaxLength = 90
    Me.txbCatDesc.Name = "txbCatDesc"
    Me.txbCatDesc.Size = New System.Drawing.Size(464, 21)
    Me.txbCatDesc.TabIndex = 2
    '
    'txbCatName
    '
    Me.txbCatName.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txbCatName.Location = New System.Drawing.Point(24, 80)
    Me.txbCatName.MaxLength = 50
    Me.txbCatName.Name = "txbCatName"
    Me.txbCatName.Size = New System.Drawing.Size(256, 21)
    Me.txbCatName.TabIndex = 1
    '
    'lblCatType
    '
    Me.lblCatType.AutoSize = True
    Me.lblCatType.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblCatType.Location = New System.Drawing.Point(24, 16)
    Me.lblCatType.Name = "lblCatType"
    Me.lblCatType.Size = New System.Drawing.Size(84, 15)
    Me.lblCatType.TabIndex = 102
    Me.lblCatType.Text = "Category Type"
    '
    'cmbPeriodicity
    '
    Me.cmbPeriodicity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cmbPeriodicity.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cmbPeriodicity.Location = New System.Drawing.Point(168, 176)
    Me.cmbPeriodicity.Name = "cmbPeriodicity"
    Me.cmbPeriodicity.Size = New System.Drawing.Size(121, 23)
    Me.cmbPeriodicity.TabIndex = 4
    '
    'lblPeriodicity
    '
    Me.lblPeriodicity.AutoSize = True
    Me.lblPeriodicity.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblPeriodicity.Location = New System.Drawing.Point(168, 159)
    Me.lblPeriodicity.Name = "lblPeriodicity"
    Me.lblPeriodicity.Size = New System.Drawing.Size(63, 15)
    Me.lblPeriodicity.TabIndex = 100
    Me.lblPeriodicity.Text = "Periodicity"
    '
    'lblPerAllotment
    '
    Me.lblPerAllotment.AutoSize = True
    Me.lblPerAllotment.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblPerAllotment.Location = New System.Drawing.Point(24, 159)
    Me.lblPerAllotment.Name = "lblPerAllotment"
    Me.lblPerAllotment.Size = New System.Drawing.Size(115, 15)
    Me.lblPerAllotment.TabIndex = 99
    Me.lblPerAllotment.Text = "Periodical Allotment"
    '
    'cbtCancel
    '
    Me.cbtCancel.Cursor = System.Windows.Forms.Cursors.Hand
    Me.cbtCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
    Me.cbtCancel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cbtCancel.Location = New System.Drawing.Point(367, 295)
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
    Me.cbtSave.Location = New System.Drawing.Point(260, 295)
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
    Me.chbPreferred.Location = New System.Drawing.Point(328, 80)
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
    Me.lblNotes.Location = New System.Drawing.Point(24, 207)
    Me.lblNotes.Name = "lblNotes"
    Me.lblNotes.Size = New System.Drawing.Size(95, 15)
    Me.lblNotes.TabIndex = 98
    Me.lblNotes.Text = "Notes (optional)"
    '
    'lblCatDesc
    '
    Me.lblCatDesc.AutoSize = True
    Me.lblCatDesc.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblCatDesc.Location = New System.Drawing.Point(24, 111)
    Me.lblCatDesc.Name = "lblCatDesc"
    Me.lblCatDesc.Size = New System.Drawing.Size(177, 15)
    Me.lblCatDesc.TabIndex = 97
    Me.lblCatDesc.Text = "Category Description (optional)"
    '
    'lblCatName
    '
    Me.lblCatName.AutoSize = True
    Me.lblCatName.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblCatName.Location = New System.Drawing.Point(24, 63)
    Me.lblCatName.Name = "lblCatName"
    Me.lblCatName.Size = New System.Drawing.Size(93, 15)
    Me.lblCatName.TabIndex = 96
    Me.lblCatName.Text = "Category Name"
    '
    'txbLowBalance
    '
    Me.txbLowBalance.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txbLowBalance.Location = New System.Drawing.Point(24, 299)
    Me.txbLowBalance.MaxLength = 50
    Me.txbLowBalance.Name = "txbLowBalance"
    Me.txbLowBalance.Size = New System.Drawing.Size(120, 21)
    Me.txbLowBalance.TabIndex = 7
    '
    'lblLowBalance
    '
    Me.lblLowBalance.AutoSize = True
    Me.lblLowBalance.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblLowBalance.Location = New System.Drawing.Point(24, 282)
    Me.lblLowBalance.Name = "lblLowBalance"
    Me.lblLowBalance.Size = New System.Drawing.Size(159, 15)
    Me.lblLowBalance.TabIndex = 107
    Me.lblLowBalance.Text = "Low Balance Alert (optional)"
    '
    'CategChange
    '
    Me.AcceptButton = Me.cbtSave
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
    Me.CancelButton = Me.cbtCancel
    Me.ClientSize = New System.Drawing.Size(512, 338)
    Me.Controls.Add(Me.txbLowBalance)
    Me.Controls.Add(Me.lblLowBalance)
    Me.Controls.Add(Me.lblCycle)
    Me.Controls.Add(Me.cmbCycle)
    Me.Controls.Add(Me.cbtCalculator)
    Me.Controls.Add(Me.chbArchived)
    Me.Controls.Add(Me.txbCatType)
    Me.Controls.Add(Me.txbPerAllot)
    Me.Controls.Add(Me.txbCatNotes)
    Me.Controls.Add(Me.txbCatDesc)
    Me.Controls.Add(Me.txbCatName)
    Me.Controls.Add(Me.lblCatType)
    Me.Controls.Add(Me.cmbPeriodicity)
    Me.Controls.Add(Me.lblPeriodicity)
    Me.Controls.Add(Me.lblPerAllotment)
    Me.Controls.Add(Me.cbtCancel)
    Me.Controls.Add(Me.cbtSave)
    Me.Controls.Add(Me.chbPreferred)
    Me.Controls.Add(Me.lblNotes)
    Me.Controls.Add(Me.lblCatDesc)
    Me.Controls.Add(Me.lblCatName)
    Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "CategChange"
    Me.ShowInTaskbar = False
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "Change Category"
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents lblCycle As System.Windows.Forms.Label
  Friend WithEvents cmbCycle As System.Windows.Forms.ComboBox
  Friend WithEvents cbtCalculator As System.Windows.Forms.Button
  Friend WithEvents chbArchived As System.Windows.Forms.CheckBox
  Friend WithEvents txbCatType As System.Windows.Forms.TextBox
  Friend WithEvents txbPerAllot As System.Windows.Forms.TextBox
  Friend WithEvents txbCatNotes As System.Windows.Forms.TextBox
  Friend WithEvents txbCatDesc As System.Windows.Forms.TextBox
  Friend WithEvents txbCatName As System.Windows.Forms.TextBox
  Friend WithEvents lblCatType As System.Windows.Forms.Label
  Friend WithEvents cmbPeriodicity As System.Windows.Forms.ComboBox
  Friend WithEvents lblPeriodicity As System.Windows.Forms.Label
  Friend WithEvents lblPerAllotment As System.Windows.Forms.Label
  Friend WithEvents cbtCancel As System.Windows.Forms.Button
  Friend WithEvents cbtSave As System.Windows.Forms.Button
  Friend WithEvents chbPreferred As System.Windows.Forms.CheckBox
  Friend WithEvents lblNotes As System.Windows.Forms.Label
  Friend WithEvents lblCatDesc As System.Windows.Forms.Label
  Friend WithEvents lblCatName As System.Windows.Forms.Label
  Friend WithEvents txbLowBalance As System.Windows.Forms.TextBox
  Friend WithEvents lblLowBalance As System.Windows.Forms.Label
End Class
