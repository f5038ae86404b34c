<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InitCategories
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents lblCycle As System.Windows.Forms.Label
    Friend WithEvents cmbCycle As System.Windows.Forms.ComboBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(InitCategories))
        Me.txbTotAllot = New System.Windows.Forms.TextBox
        Me.lblTotAllot = New System.Windows.Forms.Label
        Me.lsbCategories = New System.Windows.Forms.ListBox
        Me.pnlNew = New System.Windows.Forms.Panel
        Me.cmbCycle = New System.Windows.Forms.ComboBox
        Me.cmbPeriodicity = New System.Windows.Forms.ComboBox
        Me.lblTitle = New System.Windows.Forms.Label
        Me.txbCatAllot = New System.Windows.Forms.TextBox
        Me.cbtClear = New System.Windows.Forms.Button
        Me.cbtSave = New System.Windows.Forms.Button
        Me.txbCatNotes = New System.Windows.Forms.TextBox
        Me.txbCatDesc = New System.Windows.Forms.TextBox
        Me.txbCatName = New System.Windows.Forms.TextBox
        Me.pnlAccounts = New System.Windows.Forms.Panel
        Me.lblCycle = New System.Windows.Forms.Label
        Me.lblPeriodicity = New System.Windows.Forms.Label
        Me.lblCatAllot = New System.Windows.Forms.Label
        Me.chbPreferred = New System.Windows.Forms.CheckBox
        Me.lblCatNotes = New System.Windows.Forms.Label
        Me.lbCatDesc = New System.Windows.Forms.Label
        Me.lblCatName = New System.Windows.Forms.Label
        Me.cbtDown = New System.Windows.Forms.Button
        Me.cbtUp = New System.Windows.Forms.Button
        Me.cbtDeleteCat = New System.Windows.Forms.Button
        Me.cbtChangeCat = New System.Windows.Forms.Button
        Me.txbTotInc = New System.Windows.Forms.TextBox
        Me.lblTotInc = New System.Windows.Forms.Label
        Me.txbUnbudgeted = New System.Windows.Forms.TextBox
        Me.lblUnbudgeted = New System.Windows.Forms.Label
        Me.pnlNew.SuspendLayout()
        Me.SuspendLayout()
        '
        'txbTotAllot
        '
        Me.txbTotAllot.Location = New System.Drawing.Point(168, 448)
        Me.txbTotAllot.Name = "txbTotAllot"
        Me.txbTotAllot.ReadOnly = True
        Me.txbTotAllot.Size = New System.Drawing.Size(136, 22)
        Me.txbTotAllot.TabIndex = 28
        Me.txbTotAllot.TabStop = False
        Me.txbTotAllot.Text = "$0.00"
        Me.txbTotAllot.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTotAllot
        '
        Me.lblTotAllot.AutoSize = True
        Me.lblTotAllot.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotAllot.Location = New System.Drawing.Point(24, 451)
        Me.lblTotAllot.Name = "lblTotAllot"
        Me.lblTotAllot.Size = New System.Drawing.Size(141, 15)
        Me.lblTotAllot.TabIndex = 27
        Me.lblTotAllot.Text = "Total Monthly Allotment:"
        Me.lblTotAllot.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lsbCategories
        '
        Me.lsbCategories.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lsbCategories.ItemHeight = 15
        Me.lsbCategories.Location = New System.Drawing.Point(24, 280)
        Me.lsbCategories.Name = "lsbCategories"
        Me.lsbCategories.Size = New System.Drawing.Size(280, 154)
        Me.lsbCategories.TabIndex = 22
        Me.lsbCategories.TabStop = False
        '
        'pnlNew
        '
        Me.pnlNew.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlNew.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlNew.Controls.Add(Me.cmbCycle)
        Me.pnlNew.Controls.Add(Me.cmbPeriodicity)
        Me.pnlNew.Controls.Add(Me.lblTitle)
        Me.pnlNew.Controls.Add(Me.txbCatAllot)
        Me.pnlNew.Controls.Add(Me.cbtClear)
        Me.pnlNew.Controls.Add(Me.cbtSave)
        Me.pnlNew.Controls.Add(Me.txbCatNotes)
        Me.pnlNew.Controls.Add(Me.txbCatDesc)
        Me.pnlNew.Controls.Add(Me.txbCatName)
        Me.pnlNew.Controls.Add(Me.lblCycle)
        Me.pnlNew.Controls.Add(Me.lblPeriodicity)
        Me.pnlNew.Controls.Add(Me.lblCatAllot)
        Me.pnlNew.Controls.Add(Me.chbPreferred)
        Me.pnlNew.Controls.Add(Me.lblCatNotes)
        Me.pnlNew.Controls.Add(Me.lbCatDesc)
        Me.pnlNew.Controls.Add(Me.lblCatName)
        Me.pnlNew.Location = New System.Drawing.Point(0, 0)
        Me.pnlNew.Name = "pnlNew"
        Me.pnlNew.Size = New System.Drawing.Size(520, 264)
        Me.pnlNew.TabIndex = 21
        '
        'cmbCycle
        '
        Me.cmbCycle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCycle.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCycle.Items.AddRange(New Object() {"Current week", "Next week"})
        Me.cmbCycle.Location = New System.Drawing.Point(352, 132)
        Me.cmbCycle.Name = "cmbCycle"
        Me.cmbCycle.Size = New System.Drawing.Size(121, 24)
        Me.cmbCycle.TabIndex = 5
        '
        'cmbPeriodicity
        '
        Me.cmbPeriodicity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPeriodicity.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPeriodicity.Location = New System.Drawing.Point(224, 132)
        Me.cmbPeriodicity.Name = "cmbPeriodicity"
        Me.cmbPeriodicity.Size = New System.Drawing.Size(121, 24)
        Me.cmbPeriodicity.TabIndex = 4
        '
        'lblTitle
        '
        Me.lblTitle.Font = New System.Drawing.Font("Arial", 15.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(144, 8)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(216, 24)
        Me.lblTitle.TabIndex = 34
        Me.lblTitle.Text = "Income Categories"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'txbCatAllot
        '
        Me.txbCatAllot.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txbCatAllot.Location = New System.Drawing.Point(24, 132)
        Me.txbCatAllot.Name = "txbCatAllot"
        Me.txbCatAllot.Size = New System.Drawing.Size(144, 22)
        Me.txbCatAllot.TabIndex = 3
        Me.txbCatAllot.Text = "$0.00"
        Me.txbCatAllot.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cbtClear
        '
        Me.cbtClear.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtClear.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtClear.Location = New System.Drawing.Point(368, 224)
        Me.cbtClear.Name = "cbtClear"
        Me.cbtClear.Size = New System.Drawing.Size(75, 23)
        Me.cbtClear.TabIndex = 11
        Me.cbtClear.Text = "Clear"
        '
        'cbtSave
        '
        Me.cbtSave.BackColor = System.Drawing.Color.LimeGreen
        Me.cbtSave.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtSave.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtSave.Location = New System.Drawing.Point(248, 224)
        Me.cbtSave.Name = "cbtSave"
        Me.cbtSave.Size = New System.Drawing.Size(75, 23)
        Me.cbtSave.TabIndex = 10
        Me.cbtSave.Text = "Add"
        Me.cbtSave.UseVisualStyleBackColor = False
        '
        'txbCatNotes
        '
        Me.txbCatNotes.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txbCatNotes.Location = New System.Drawing.Point(24, 172)
        Me.txbCatNotes.MaxLength = 250
        Me.txbCatNotes.Multiline = True
        Me.txbCatNotes.Name = "txbCatNotes"
        Me.txbCatNotes.Size = New System.Drawing.Size(464, 45)
        Me.txbCatNotes.TabIndex = 6
        '
        'txbCatDesc
        '
        Me.txbCatDesc.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txbCatDesc.Location = New System.Drawing.Point(24, 92)
        Me.txbCatDesc.MaxLength = 90
        Me.txbCatDesc.Name = "txbCatDesc"
        Me.txbCatDesc.Size = New System.Drawing.Size(464, 22)
        Me.txbCatDesc.TabIndex = 2
        '
        'txbCatName
        '
        Me.txbCatName.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txbCatName.Location = New System.Drawing.Point(24, 52)
        Me.txbCatName.MaxLength = 50
        Me.txbCatName.Name = "txbCatName"
        Me.txbCatName.Size = New System.Drawing.Size(256, 22)
        Me.txbCatName.TabIndex = 1
        '
        'pnlAccounts
        '
        Me.pnlAccounts.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.pnlAccounts.AutoScroll = True
        Me.pnlAccounts.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlAccounts.Location = New System.Drawing.Point(0, 264)
        Me.pnlAccounts.Name = "pnlAccounts"
        Me.pnlAccounts.Size = New System.Drawing.Size(518, 224)
        Me.pnlAccounts.TabIndex = 1
        '
        'lblCycle
        '
        Me.lblCycle.AutoSize = True
        Me.lblCycle.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCycle.Location = New System.Drawing.Point(349, 116)
        Me.lblCycle.Name = "lblCycle"
        Me.lblCycle.Size = New System.Drawing.Size(125, 15)
        Me.lblCycle.TabIndex = 86
        Me.lblCycle.Text = "Start of biweekly cycle"
        '
        'lblPeriodicity
        '
        Me.lblPeriodicity.AutoSize = True
        Me.lblPeriodicity.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPeriodicity.Location = New System.Drawing.Point(221, 116)
        Me.lblPeriodicity.Name = "lblPeriodicity"
        Me.lblPeriodicity.Size = New System.Drawing.Size(63, 15)
        Me.lblPeriodicity.TabIndex = 38
        Me.lblPeriodicity.Text = "Periodicity"
        '
        'lblCatAllot
        '
        Me.lblCatAllot.AutoSize = True
        Me.lblCatAllot.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCatAllot.Location = New System.Drawing.Point(24, 116)
        Me.lblCatAllot.Name = "lblCatAllot"
        Me.lblCatAllot.Size = New System.Drawing.Size(115, 15)
        Me.lblCatAllot.TabIndex = 33
        Me.lblCatAllot.Text = "Periodical Allotment"
        '
        'chbPreferred
        '
        Me.chbPreferred.AutoSize = True
        Me.chbPreferred.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chbPreferred.Location = New System.Drawing.Point(328, 54)
        Me.chbPreferred.Name = "chbPreferred"
        Me.chbPreferred.Size = New System.Drawing.Size(77, 19)
        Me.chbPreferred.TabIndex = 28
        Me.chbPreferred.TabStop = False
        Me.chbPreferred.Text = "Preferred"
        '
        'lblCatNotes
        '
        Me.lblCatNotes.AutoSize = True
        Me.lblCatNotes.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCatNotes.Location = New System.Drawing.Point(24, 156)
        Me.lblCatNotes.Name = "lblCatNotes"
        Me.lblCatNotes.Size = New System.Drawing.Size(95, 15)
        Me.lblCatNotes.TabIndex = 31
        Me.lblCatNotes.Text = "Notes (optional)"
        '
        'lbCatDesc
        '
        Me.lbCatDesc.AutoSize = True
        Me.lbCatDesc.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbCatDesc.Location = New System.Drawing.Point(24, 76)
        Me.lbCatDesc.Name = "lbCatDesc"
        Me.lbCatDesc.Size = New System.Drawing.Size(125, 15)
        Me.lbCatDesc.TabIndex = 30
        Me.lbCatDesc.Text = "Description (optional)"
        '
        'lblCatName
        '
        Me.lblCatName.AutoSize = True
        Me.lblCatName.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCatName.Location = New System.Drawing.Point(24, 36)
        Me.lblCatName.Name = "lblCatName"
        Me.lblCatName.Size = New System.Drawing.Size(137, 15)
        Me.lblCatName.TabIndex = 29
        Me.lblCatName.Text = "Income Category Name"
        '
        'cbtDown
        '
        Me.cbtDown.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtDown.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtDown.Image = CType(resources.GetObject("cbtDown.Image"), System.Drawing.Image)
        Me.cbtDown.Location = New System.Drawing.Point(312, 358)
        Me.cbtDown.Name = "cbtDown"
        Me.cbtDown.Size = New System.Drawing.Size(25, 30)
        Me.cbtDown.TabIndex = 26
        Me.cbtDown.TabStop = False
        '
        'cbtUp
        '
        Me.cbtUp.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtUp.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtUp.Image = CType(resources.GetObject("cbtUp.Image"), System.Drawing.Image)
        Me.cbtUp.Location = New System.Drawing.Point(312, 318)
        Me.cbtUp.Name = "cbtUp"
        Me.cbtUp.Size = New System.Drawing.Size(25, 30)
        Me.cbtUp.TabIndex = 25
        Me.cbtUp.TabStop = False
        '
        'cbtDeleteCat
        '
        Me.cbtDeleteCat.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtDeleteCat.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtDeleteCat.Location = New System.Drawing.Point(373, 340)
        Me.cbtDeleteCat.Name = "cbtDeleteCat"
        Me.cbtDeleteCat.Size = New System.Drawing.Size(127, 24)
        Me.cbtDeleteCat.TabIndex = 24
        Me.cbtDeleteCat.TabStop = False
        Me.cbtDeleteCat.Text = "Delete Category"
        '
        'cbtChangeCat
        '
        Me.cbtChangeCat.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtChangeCat.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtChangeCat.Location = New System.Drawing.Point(373, 300)
        Me.cbtChangeCat.Name = "cbtChangeCat"
        Me.cbtChangeCat.Size = New System.Drawing.Size(127, 24)
        Me.cbtChangeCat.TabIndex = 23
        Me.cbtChangeCat.TabStop = False
        Me.cbtChangeCat.Text = "Change Category"
        '
        'txbTotInc
        '
        Me.txbTotInc.Location = New System.Drawing.Point(356, 408)
        Me.txbTotInc.Name = "txbTotInc"
        Me.txbTotInc.ReadOnly = True
        Me.txbTotInc.Size = New System.Drawing.Size(136, 22)
        Me.txbTotInc.TabIndex = 30
        Me.txbTotInc.TabStop = False
        Me.txbTotInc.Text = "$0.00"
        Me.txbTotInc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTotInc
        '
        Me.lblTotInc.AutoSize = True
        Me.lblTotInc.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotInc.Location = New System.Drawing.Point(356, 390)
        Me.lblTotInc.Name = "lblTotInc"
        Me.lblTotInc.Size = New System.Drawing.Size(121, 15)
        Me.lblTotInc.TabIndex = 29
        Me.lblTotInc.Text = "Total Monthly Income"
        Me.lblTotInc.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'txbUnbudgeted
        '
        Me.txbUnbudgeted.Location = New System.Drawing.Point(356, 448)
        Me.txbUnbudgeted.Name = "txbUnbudgeted"
        Me.txbUnbudgeted.ReadOnly = True
        Me.txbUnbudgeted.Size = New System.Drawing.Size(136, 22)
        Me.txbUnbudgeted.TabIndex = 32
        Me.txbUnbudgeted.TabStop = False
        Me.txbUnbudgeted.Text = "$0.00"
        Me.txbUnbudgeted.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblUnbudgeted
        '
        Me.lblUnbudgeted.AutoSize = True
        Me.lblUnbudgeted.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUnbudgeted.Location = New System.Drawing.Point(356, 430)
        Me.lblUnbudgeted.Name = "lblUnbudgeted"
        Me.lblUnbudgeted.Size = New System.Drawing.Size(100, 15)
        Me.lblUnbudgeted.TabIndex = 31
        Me.lblUnbudgeted.Text = "Available Income"
        Me.lblUnbudgeted.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'InitCategories
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(520, 488)
        Me.ControlBox = False
        Me.Controls.Add(Me.txbUnbudgeted)
        Me.Controls.Add(Me.txbTotInc)
        Me.Controls.Add(Me.txbTotAllot)
        Me.Controls.Add(Me.lsbCategories)
        Me.Controls.Add(Me.pnlNew)
        Me.Controls.Add(Me.pnlAccounts)
        Me.Controls.Add(Me.cbtDown)
        Me.Controls.Add(Me.cbtUp)
        Me.Controls.Add(Me.cbtDeleteCat)
        Me.Controls.Add(Me.cbtChangeCat)
        Me.Controls.Add(Me.lblUnbudgeted)
        Me.Controls.Add(Me.lblTotInc)
        Me.Controls.Add(Me.lblTotAllot)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Location = New System.Drawing.Point(15, 13)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(520, 488)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(520, 488)
        Me.Name = "InitCategories"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Income Categories"
        Me.pnlNew.ResumeLayout(False)
        Me.pnlNew.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlNew As System.Windows.Forms.Panel
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents cbtClear As System.Windows.Forms.Button
    Friend WithEvents cbtSave As System.Windows.Forms.Button
    Friend WithEvents chbPreferred As System.Windows.Forms.CheckBox
    Friend WithEvents pnlAccounts As System.Windows.Forms.Panel
    Friend WithEvents cbtDown As System.Windows.Forms.Button
    Friend WithEvents cbtUp As System.Windows.Forms.Button
    Friend WithEvents lblCatNotes As System.Windows.Forms.Label
    Friend WithEvents txbCatNotes As System.Windows.Forms.TextBox
    Friend WithEvents lbCatDesc As System.Windows.Forms.Label
    Friend WithEvents txbCatDesc As System.Windows.Forms.TextBox
    Friend WithEvents lblCatName As System.Windows.Forms.Label
    Friend WithEvents txbCatName As System.Windows.Forms.TextBox
    Friend WithEvents lblCatAllot As System.Windows.Forms.Label
    Friend WithEvents txbCatAllot As System.Windows.Forms.TextBox
    Friend WithEvents txbTotAllot As System.Windows.Forms.TextBox
    Friend WithEvents lblTotAllot As System.Windows.Forms.Label
    Friend WithEvents lsbCategories As System.Windows.Forms.ListBox
    Friend WithEvents cbtDeleteCat As System.Windows.Forms.Button
    Friend WithEvents cbtChangeCat As System.Windows.Forms.Button
    Friend WithEvents cmbPeriodicity As System.Windows.Forms.ComboBox
    Friend WithEvents lblPeriodicity As System.Windows.Forms.Label
    Friend WithEvents txbTotInc As System.Windows.Forms.TextBox
    Friend WithEvents lblTotInc As System.Windows.Forms.Label
    Friend WithEvents txbUnbudgeted As System.Windows.Forms.TextBox
    Friend WithEvents lblUnbudgeted As System.Windows.Forms.Label

End Class
