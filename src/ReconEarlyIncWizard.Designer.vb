<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReconEarlyIncWizard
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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ReconEarlyIncWizard))
    Me.lblPolicy = New System.Windows.Forms.Label
    Me.lblRelevance = New System.Windows.Forms.Label
    Me.cbtSelect = New System.Windows.Forms.Button
    Me.cbtClose = New System.Windows.Forms.Button
    Me.txbTotalEarly = New System.Windows.Forms.TextBox
    Me.lblTotalEarly = New System.Windows.Forms.Label
    Me.pnlMain = New System.Windows.Forms.Panel
    Me.pnlHeader = New System.Windows.Forms.Panel
    Me.lblHdrCurrent = New System.Windows.Forms.Label
    Me.lblHdrAllotment = New System.Windows.Forms.Label
    Me.lblHdrPeriodicity = New System.Windows.Forms.Label
    Me.lblHdrIncome = New System.Windows.Forms.Label
    Me.pnlright = New System.Windows.Forms.Panel
    Me.pnlleft = New System.Windows.Forms.Panel
    Me.lblExampWk = New System.Windows.Forms.Label
    Me.lblExampMn = New System.Windows.Forms.Label
    Me.lblExampDy = New System.Windows.Forms.Label
    Me.lblExampBwk = New System.Windows.Forms.Label
    Me.pnlInstructions = New System.Windows.Forms.Panel
    Me.lblExampYr = New System.Windows.Forms.Label
    Me.lblExamples = New System.Windows.Forms.Label
    Me.cbtHistory = New System.Windows.Forms.Button
    Me.lblOnlyRelevant = New System.Windows.Forms.Label
    Me.pnlButtons = New System.Windows.Forms.Panel
    Me.lblExampSMn = New System.Windows.Forms.Label
    Me.pnlHeader.SuspendLayout()
    Me.pnlInstructions.SuspendLayout()
    Me.pnlButtons.SuspendLayout()
    Me.SuspendLayout()
    '
    'lblPolicy
    '
    Me.lblPolicy.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.lblPolicy.AutoEllipsis = True
    Me.lblPolicy.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblPolicy.Location = New System.Drawing.Point(0, 5)
    Me.lblPolicy.Name = "lblPolicy"
    Me.lblPolicy.Size = New System.Drawing.Size(717, 48)
    Me.lblPolicy.TabIndex = 27
    Me.lblPolicy.Text = "Recommended Policy:  ..."
    '
    'lblRelevance
    '
    Me.lblRelevance.AutoSize = True
    Me.lblRelevance.Font = New System.Drawing.Font("Arial", 11.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblRelevance.ForeColor = System.Drawing.Color.Blue
    Me.lblRelevance.Location = New System.Drawing.Point(27, 18)
    Me.lblRelevance.Name = "lblRelevance"
    Me.lblRelevance.Size = New System.Drawing.Size(232, 18)
    Me.lblRelevance.TabIndex = 28
    Me.lblRelevance.Text = "Calculate Early (or Late) Income"
    Me.lblRelevance.TextAlign = System.Drawing.ContentAlignment.TopCenter
    '
    'cbtSelect
    '
    Me.cbtSelect.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.cbtSelect.BackColor = System.Drawing.Color.LimeGreen
    Me.cbtSelect.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cbtSelect.Location = New System.Drawing.Point(500, 11)
    Me.cbtSelect.Name = "cbtSelect"
    Me.cbtSelect.Size = New System.Drawing.Size(97, 24)
    Me.cbtSelect.TabIndex = 29
    Me.cbtSelect.Text = "Select Total"
    Me.cbtSelect.UseVisualStyleBackColor = False
    '
    'cbtClose
    '
    Me.cbtClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.cbtClose.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cbtClose.Location = New System.Drawing.Point(615, 11)
    Me.cbtClose.Name = "cbtClose"
    Me.cbtClose.Size = New System.Drawing.Size(75, 24)
    Me.cbtClose.TabIndex = 30
    Me.cbtClose.Text = "Close"
    Me.cbtClose.UseVisualStyleBackColor = True
    '
    'txbTotalEarly
    '
    Me.txbTotalEarly.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.txbTotalEarly.BackColor = System.Drawing.Color.PaleTurquoise
    Me.txbTotalEarly.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txbTotalEarly.Location = New System.Drawing.Point(358, 13)
    Me.txbTotalEarly.Name = "txbTotalEarly"
    Me.txbTotalEarly.ReadOnly = True
    Me.txbTotalEarly.Size = New System.Drawing.Size(128, 21)
    Me.txbTotalEarly.TabIndex = 31
    Me.txbTotalEarly.TabStop = False
    Me.txbTotalEarly.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    '
    'lblTotalEarly
    '
    Me.lblTotalEarly.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.lblTotalEarly.AutoSize = True
    Me.lblTotalEarly.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblTotalEarly.Location = New System.Drawing.Point(237, 15)
    Me.lblTotalEarly.Name = "lblTotalEarly"
    Me.lblTotalEarly.Size = New System.Drawing.Size(110, 15)
    Me.lblTotalEarly.TabIndex = 32
    Me.lblTotalEarly.Text = "Total Early Income"
    '
    'pnlMain
    '
    Me.pnlMain.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.pnlMain.AutoScroll = True
    Me.pnlMain.AutoScrollMargin = New System.Drawing.Size(15, 15)
    Me.pnlMain.BackColor = System.Drawing.SystemColors.Control
    Me.pnlMain.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.pnlMain.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.pnlMain.Location = New System.Drawing.Point(12, 147)
    Me.pnlMain.Name = "pnlMain"
    Me.pnlMain.Size = New System.Drawing.Size(716, 304)
    Me.pnlMain.TabIndex = 33
    '
    'pnlHeader
    '
    Me.pnlHeader.BackColor = System.Drawing.Color.DarkGray
    Me.pnlHeader.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.pnlHeader.Controls.Add(Me.lblHdrCurrent)
    Me.pnlHeader.Controls.Add(Me.lblHdrAllotment)
    Me.pnlHeader.Controls.Add(Me.lblHdrPeriodicity)
    Me.pnlHeader.Controls.Add(Me.lblHdrIncome)
    Me.pnlHeader.Location = New System.Drawing.Point(12, 115)
    Me.pnlHeader.Name = "pnlHeader"
    Me.pnlHeader.Size = New System.Drawing.Size(716, 32)
    Me.pnlHeader.TabIndex = 0
    '
    'lblHdrCurrent
    '
    Me.lblHdrCurrent.BackColor = System.Drawing.Color.DarkGray
    Me.lblHdrCurrent.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblHdrCurrent.Location = New System.Drawing.Point(380, 0)
    Me.lblHdrCurrent.Name = "lblHdrCurrent"
    Me.lblHdrCurrent.Size = New System.Drawing.Size(270, 30)
    Me.lblHdrCurrent.TabIndex = 3
    Me.lblHdrCurrent.Text = "CURRENT PERIOD"
    Me.lblHdrCurrent.TextAlign = System.Drawing.ContentAlignment.BottomCenter
    '
    'lblHdrAllotment
    '
    Me.lblHdrAllotment.BackColor = System.Drawing.Color.DarkGray
    Me.lblHdrAllotment.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblHdrAllotment.Location = New System.Drawing.Point(280, 0)
    Me.lblHdrAllotment.Name = "lblHdrAllotment"
    Me.lblHdrAllotment.Size = New System.Drawing.Size(100, 30)
    Me.lblHdrAllotment.TabIndex = 2
    Me.lblHdrAllotment.Text = "Periodical allotment"
    Me.lblHdrAllotment.TextAlign = System.Drawing.ContentAlignment.BottomCenter
    '
    'lblHdrPeriodicity
    '
    Me.lblHdrPeriodicity.BackColor = System.Drawing.Color.DarkGray
    Me.lblHdrPeriodicity.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblHdrPeriodicity.Location = New System.Drawing.Point(180, 0)
    Me.lblHdrPeriodicity.Name = "lblHdrPeriodicity"
    Me.lblHdrPeriodicity.Size = New System.Drawing.Size(100, 30)
    Me.lblHdrPeriodicity.TabIndex = 1
    Me.lblHdrPeriodicity.Text = "Periodicity"
    Me.lblHdrPeriodicity.TextAlign = System.Drawing.ContentAlignment.BottomCenter
    '
    'lblHdrIncome
    '
    Me.lblHdrIncome.BackColor = System.Drawing.Color.DarkGray
    Me.lblHdrIncome.Cursor = System.Windows.Forms.Cursors.Hand
    Me.lblHdrIncome.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblHdrIncome.ForeColor = System.Drawing.Color.Blue
    Me.lblHdrIncome.Location = New System.Drawing.Point(0, 0)
    Me.lblHdrIncome.Name = "lblHdrIncome"
    Me.lblHdrIncome.Size = New System.Drawing.Size(180, 30)
    Me.lblHdrIncome.TabIndex = 0
    Me.lblHdrIncome.Text = "Income*"
    Me.lblHdrIncome.TextAlign = System.Drawing.ContentAlignment.BottomCenter
    '
    'pnlright
    '
    Me.pnlright.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.pnlright.Location = New System.Drawing.Point(728, 40)
    Me.pnlright.Name = "pnlright"
    Me.pnlright.Size = New System.Drawing.Size(13, 107)
    Me.pnlright.TabIndex = 34
    '
    'pnlleft
    '
    Me.pnlleft.Location = New System.Drawing.Point(0, 40)
    Me.pnlleft.Name = "pnlleft"
    Me.pnlleft.Size = New System.Drawing.Size(12, 107)
    Me.pnlleft.TabIndex = 35
    '
    'lblExampWk
    '
    Me.lblExampWk.AutoSize = True
    Me.lblExampWk.Cursor = System.Windows.Forms.Cursors.Hand
    Me.lblExampWk.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblExampWk.ForeColor = System.Drawing.Color.Blue
    Me.lblExampWk.Location = New System.Drawing.Point(258, 53)
    Me.lblExampWk.Name = "lblExampWk"
    Me.lblExampWk.Size = New System.Drawing.Size(46, 15)
    Me.lblExampWk.TabIndex = 36
    Me.lblExampWk.Text = "Weekly"
    '
    'lblExampMn
    '
    Me.lblExampMn.AutoSize = True
    Me.lblExampMn.Cursor = System.Windows.Forms.Cursors.Hand
    Me.lblExampMn.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblExampMn.ForeColor = System.Drawing.Color.Blue
    Me.lblExampMn.Location = New System.Drawing.Point(543, 53)
    Me.lblExampMn.Name = "lblExampMn"
    Me.lblExampMn.Size = New System.Drawing.Size(48, 15)
    Me.lblExampMn.TabIndex = 37
    Me.lblExampMn.Text = "Monthly"
    '
    'lblExampDy
    '
    Me.lblExampDy.AutoSize = True
    Me.lblExampDy.Cursor = System.Windows.Forms.Cursors.Hand
    Me.lblExampDy.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblExampDy.ForeColor = System.Drawing.Color.Blue
    Me.lblExampDy.Location = New System.Drawing.Point(195, 53)
    Me.lblExampDy.Name = "lblExampDy"
    Me.lblExampDy.Size = New System.Drawing.Size(34, 15)
    Me.lblExampDy.TabIndex = 38
    Me.lblExampDy.Text = "Daily"
    '
    'lblExampBwk
    '
    Me.lblExampBwk.AutoSize = True
    Me.lblExampBwk.Cursor = System.Windows.Forms.Cursors.Hand
    Me.lblExampBwk.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblExampBwk.ForeColor = System.Drawing.Color.Blue
    Me.lblExampBwk.Location = New System.Drawing.Point(342, 53)
    Me.lblExampBwk.Name = "lblExampBwk"
    Me.lblExampBwk.Size = New System.Drawing.Size(55, 15)
    Me.lblExampBwk.TabIndex = 39
    Me.lblExampBwk.Text = "Biweekly"
    '
    'pnlInstructions
    '
    Me.pnlInstructions.Controls.Add(Me.lblExampSMn)
    Me.pnlInstructions.Controls.Add(Me.lblExampYr)
    Me.pnlInstructions.Controls.Add(Me.lblExamples)
    Me.pnlInstructions.Controls.Add(Me.lblExampDy)
    Me.pnlInstructions.Controls.Add(Me.lblExampBwk)
    Me.pnlInstructions.Controls.Add(Me.lblExampWk)
    Me.pnlInstructions.Controls.Add(Me.lblExampMn)
    Me.pnlInstructions.Controls.Add(Me.lblPolicy)
    Me.pnlInstructions.Location = New System.Drawing.Point(12, 40)
    Me.pnlInstructions.Name = "pnlInstructions"
    Me.pnlInstructions.Size = New System.Drawing.Size(717, 73)
    Me.pnlInstructions.TabIndex = 40
    '
    'lblExampYr
    '
    Me.lblExampYr.AutoSize = True
    Me.lblExampYr.Cursor = System.Windows.Forms.Cursors.Hand
    Me.lblExampYr.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblExampYr.ForeColor = System.Drawing.Color.Blue
    Me.lblExampYr.Location = New System.Drawing.Point(625, 53)
    Me.lblExampYr.Name = "lblExampYr"
    Me.lblExampYr.Size = New System.Drawing.Size(39, 15)
    Me.lblExampYr.TabIndex = 41
    Me.lblExampYr.Text = "Yearly"
    '
    'lblExamples
    '
    Me.lblExamples.AutoSize = True
    Me.lblExamples.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblExamples.ForeColor = System.Drawing.Color.Blue
    Me.lblExamples.Location = New System.Drawing.Point(62, 53)
    Me.lblExamples.Name = "lblExamples"
    Me.lblExamples.Size = New System.Drawing.Size(111, 15)
    Me.lblExamples.TabIndex = 40
    Me.lblExamples.Text = "Click for examples:"
    '
    'cbtHistory
    '
    Me.cbtHistory.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.cbtHistory.BackColor = System.Drawing.Color.LightSkyBlue
    Me.cbtHistory.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cbtHistory.Location = New System.Drawing.Point(27, 11)
    Me.cbtHistory.Name = "cbtHistory"
    Me.cbtHistory.Size = New System.Drawing.Size(165, 24)
    Me.cbtHistory.TabIndex = 41
    Me.cbtHistory.Text = "Display Income History"
    Me.cbtHistory.UseVisualStyleBackColor = False
    '
    'lblOnlyRelevant
    '
    Me.lblOnlyRelevant.AutoSize = True
    Me.lblOnlyRelevant.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblOnlyRelevant.Location = New System.Drawing.Point(267, 20)
    Me.lblOnlyRelevant.Name = "lblOnlyRelevant"
    Me.lblOnlyRelevant.Size = New System.Drawing.Size(285, 15)
    Me.lblOnlyRelevant.TabIndex = 42
    Me.lblOnlyRelevant.Text = "(only relevant for automatically allocated income)"
    Me.lblOnlyRelevant.TextAlign = System.Drawing.ContentAlignment.TopCenter
    '
    'pnlButtons
    '
    Me.pnlButtons.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.pnlButtons.Controls.Add(Me.cbtHistory)
    Me.pnlButtons.Controls.Add(Me.cbtSelect)
    Me.pnlButtons.Controls.Add(Me.lblTotalEarly)
    Me.pnlButtons.Controls.Add(Me.cbtClose)
    Me.pnlButtons.Controls.Add(Me.txbTotalEarly)
    Me.pnlButtons.Location = New System.Drawing.Point(12, 452)
    Me.pnlButtons.Name = "pnlButtons"
    Me.pnlButtons.Size = New System.Drawing.Size(717, 47)
    Me.pnlButtons.TabIndex = 43
    '
    'lblExampSMn
    '
    Me.lblExampSMn.AutoSize = True
    Me.lblExampSMn.Cursor = System.Windows.Forms.Cursors.Hand
    Me.lblExampSMn.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblExampSMn.ForeColor = System.Drawing.Color.Blue
    Me.lblExampSMn.Location = New System.Drawing.Point(427, 53)
    Me.lblExampSMn.Name = "lblExampSMn"
    Me.lblExampSMn.Size = New System.Drawing.Size(83, 15)
    Me.lblExampSMn.TabIndex = 42
    Me.lblExampSMn.Text = "Semi-monthly"
    '
    'ReconEarlyIncWizard
    '
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
    Me.BackColor = System.Drawing.SystemColors.Control
    Me.ClientSize = New System.Drawing.Size(741, 499)
    Me.Controls.Add(Me.lblOnlyRelevant)
    Me.Controls.Add(Me.pnlleft)
    Me.Controls.Add(Me.pnlright)
    Me.Controls.Add(Me.pnlHeader)
    Me.Controls.Add(Me.pnlMain)
    Me.Controls.Add(Me.lblRelevance)
    Me.Controls.Add(Me.pnlInstructions)
    Me.Controls.Add(Me.pnlButtons)
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.MaximizeBox = False
    Me.Name = "ReconEarlyIncWizard"
    Me.ShowInTaskbar = False
    Me.Text = "Early Income Wizard"
    Me.pnlHeader.ResumeLayout(False)
    Me.pnlInstructions.ResumeLayout(False)
    Me.pnlInstructions.PerformLayout()
    Me.pnlButtons.ResumeLayout(False)
    Me.pnlButtons.PerformLayout()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents lblPolicy As System.Windows.Forms.Label
  Friend WithEvents lblRelevance As System.Windows.Forms.Label
  Friend WithEvents cbtSelect As System.Windows.Forms.Button
  Friend WithEvents cbtClose As System.Windows.Forms.Button
  Friend WithEvents txbTotalEarly As System.Windows.Forms.TextBox
  Friend WithEvents lblTotalEarly As System.Windows.Forms.Label
  Friend WithEvents pnlMain As System.Windows.Forms.Panel
  Friend WithEvents pnlHeader As System.Windows.Forms.Panel
  Friend WithEvents lblHdrIncome As System.Windows.Forms.Label
  Friend WithEvents lblHdrPeriodicity As System.Windows.Forms.Label
  Friend WithEvents lblHdrAllotment As System.Windows.Forms.Label
  Friend WithEvents lblHdrCurrent As System.Windows.Forms.Label
  Friend WithEvents pnlright As System.Windows.Forms.Panel
  Friend WithEvents pnlleft As System.Windows.Forms.Panel
  Friend WithEvents lblExampWk As System.Windows.Forms.Label
  Friend WithEvents lblExampMn As System.Windows.Forms.Label
  Friend WithEvents lblExampDy As System.Windows.Forms.Label
  Friend WithEvents lblExampBwk As System.Windows.Forms.Label
  Friend WithEvents pnlInstructions As System.Windows.Forms.Panel
  Friend WithEvents cbtHistory As System.Windows.Forms.Button
  Friend WithEvents lblExamples As System.Windows.Forms.Label
  Friend WithEvents lblExampYr As System.Windows.Forms.Label
  Friend WithEvents lblOnlyRelevant As System.Windows.Forms.Label
  Friend WithEvents pnlButtons As System.Windows.Forms.Panel
  Friend WithEvents lblExampSMn As System.Windows.Forms.Label
End Class
