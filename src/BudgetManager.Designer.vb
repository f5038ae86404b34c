Partial Class BudgetManager
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BudgetManager))
        Me.tabMain = New System.Windows.Forms.TabControl
        Me.tabExpense = New System.Windows.Forms.TabPage
        Me.pnlExpCatMain = New System.Windows.Forms.Panel
        Me.pnlAdjNote = New System.Windows.Forms.Panel
        Me.cbtHideAdjNote = New System.Windows.Forms.Button
        Me.lblAdjNote = New System.Windows.Forms.Label
        Me.pnlScreen4 = New System.Windows.Forms.Panel
        Me.pnlScreen3 = New System.Windows.Forms.Panel
        Me.lblExpCategory = New System.Windows.Forms.Label
        Me.pnlExpCatTot = New System.Windows.Forms.Panel
        Me.pnlExpCat = New System.Windows.Forms.Panel
        Me.pnlExpCatHeader = New System.Windows.Forms.Panel
        Me.cbtHideExpAdj = New System.Windows.Forms.Button
        Me.cbtShowExpAdj = New System.Windows.Forms.Button
        Me.cbtHideAllAdj = New System.Windows.Forms.Button
        Me.cbtShowAllAdj = New System.Windows.Forms.Button
        Me.lblExpWeekly = New System.Windows.Forms.Label
        Me.lblExpNotes = New System.Windows.Forms.Label
        Me.lblExpPeriod = New System.Windows.Forms.Label
        Me.lblExpPerAlt = New System.Windows.Forms.Label
        Me.lblExpCurAvl = New System.Windows.Forms.Label
        Me.lblExpAvlAdj = New System.Windows.Forms.Label
        Me.lblExpExpAdj = New System.Windows.Forms.Label
        Me.pnlExpCatTotals = New System.Windows.Forms.Panel
        Me.HScrollExp = New System.Windows.Forms.HScrollBar
        Me.VScrollExp = New System.Windows.Forms.VScrollBar
        Me.pnlExpCatData = New System.Windows.Forms.Panel
        Me.tabIncome = New System.Windows.Forms.TabPage
        Me.pnlIncCatMain = New System.Windows.Forms.Panel
        Me.pnlFreeAssetNote = New System.Windows.Forms.Panel
        Me.cbtHideFANote = New System.Windows.Forms.Button
        Me.lblFreeAssetNote = New System.Windows.Forms.Label
        Me.pnlScreen6 = New System.Windows.Forms.Panel
        Me.pnlScreen5 = New System.Windows.Forms.Panel
        Me.HScrollInc = New System.Windows.Forms.HScrollBar
        Me.lblIncome = New System.Windows.Forms.Label
        Me.pnlIncCatTot = New System.Windows.Forms.Panel
        Me.pnlIncCat = New System.Windows.Forms.Panel
        Me.pnlIncCatHeader = New System.Windows.Forms.Panel
        Me.cbtHideIncAll = New System.Windows.Forms.Button
        Me.cbtShowIncAll = New System.Windows.Forms.Button
        Me.lblIncWeekly = New System.Windows.Forms.Label
        Me.lblIncNotes = New System.Windows.Forms.Label
        Me.lblIncPeriod = New System.Windows.Forms.Label
        Me.lblIncPerAlt = New System.Windows.Forms.Label
        Me.lblIncCurAvl = New System.Windows.Forms.Label
        Me.lblIncAvlAdj = New System.Windows.Forms.Label
        Me.lblIncExpAdj = New System.Windows.Forms.Label
        Me.pnlIncCatTotals = New System.Windows.Forms.Panel
        Me.VScrollInc = New System.Windows.Forms.VScrollBar
        Me.pnlIncCatData = New System.Windows.Forms.Panel
        Me.tsTopstrip = New System.Windows.Forms.ToolStrip
        Me.tsbHistory = New System.Windows.Forms.ToolStripButton
        Me.tsbStat = New System.Windows.Forms.ToolStripButton
        Me.tsbPrintCopy = New System.Windows.Forms.ToolStripButton
        Me.tsbRefresh = New System.Windows.Forms.ToolStripButton
        Me.tsbSave = New System.Windows.Forms.ToolStripButton
        Me.tsbCatOptions = New System.Windows.Forms.ToolStripDropDownButton
        Me.tmuNewCat = New System.Windows.Forms.ToolStripMenuItem
        Me.tmuChangeCat = New System.Windows.Forms.ToolStripMenuItem
        Me.tmuDeleteCat = New System.Windows.Forms.ToolStripMenuItem
        Me.tmuSortCat = New System.Windows.Forms.ToolStripMenuItem
        Me.tsbHelp = New System.Windows.Forms.ToolStripButton
        Me.pnlTotals = New System.Windows.Forms.Panel
        Me.pnlTot = New System.Windows.Forms.Panel
        Me.pnlScreen1 = New System.Windows.Forms.Panel
        Me.pnlScreen2 = New System.Windows.Forms.Panel
        Me.lblCurPeriod = New System.Windows.Forms.Label
        Me.tabMain.SuspendLayout()
        Me.tabExpense.SuspendLayout()
        Me.pnlExpCatMain.SuspendLayout()
        Me.pnlAdjNote.SuspendLayout()
        Me.pnlExpCatHeader.SuspendLayout()
        Me.tabIncome.SuspendLayout()
        Me.pnlIncCatMain.SuspendLayout()
        Me.pnlFreeAssetNote.SuspendLayout()
        Me.pnlIncCatHeader.SuspendLayout()
        Me.tsTopstrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabMain
        '
        Me.tabMain.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabMain.Controls.Add(Me.tabExpense)
        Me.tabMain.Controls.Add(Me.tabIncome)
        Me.tabMain.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabMain.Location = New System.Drawing.Point(12, 31)
        Me.tabMain.Name = "tabMain"
        Me.tabMain.SelectedIndex = 0
        Me.tabMain.Size = New System.Drawing.Size(730, 441)
        Me.tabMain.TabIndex = 0
        '
        'tabExpense
        '
        Me.tabExpense.Controls.Add(Me.pnlExpCatMain)
        Me.tabExpense.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabExpense.Location = New System.Drawing.Point(4, 24)
        Me.tabExpense.Name = "tabExpense"
        Me.tabExpense.Padding = New System.Windows.Forms.Padding(3)
        Me.tabExpense.Size = New System.Drawing.Size(722, 413)
        Me.tabExpense.TabIndex = 0
        Me.tabExpense.Text = "Expense Categories"
        Me.tabExpense.UseVisualStyleBackColor = True
        '
        'pnlExpCatMain
        '
        Me.pnlExpCatMain.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlExpCatMain.BackColor = System.Drawing.Color.Ivory
        Me.pnlExpCatMain.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlExpCatMain.Controls.Add(Me.pnlAdjNote)
        Me.pnlExpCatMain.Controls.Add(Me.pnlScreen4)
        Me.pnlExpCatMain.Controls.Add(Me.pnlScreen3)
        Me.pnlExpCatMain.Controls.Add(Me.lblExpCategory)
        Me.pnlExpCatMain.Controls.Add(Me.pnlExpCatTot)
        Me.pnlExpCatMain.Controls.Add(Me.pnlExpCat)
        Me.pnlExpCatMain.Controls.Add(Me.pnlExpCatHeader)
        Me.pnlExpCatMain.Controls.Add(Me.pnlExpCatTotals)
        Me.pnlExpCatMain.Controls.Add(Me.HScrollExp)
        Me.pnlExpCatMain.Controls.Add(Me.VScrollExp)
        Me.pnlExpCatMain.Controls.Add(Me.pnlExpCatData)
        Me.pnlExpCatMain.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlExpCatMain.Location = New System.Drawing.Point(0, 0)
        Me.pnlExpCatMain.Name = "pnlExpCatMain"
        Me.pnlExpCatMain.Size = New System.Drawing.Size(722, 413)
        Me.pnlExpCatMain.TabIndex = 201
        '
        'pnlAdjNote
        '
        Me.pnlAdjNote.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.pnlAdjNote.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlAdjNote.Controls.Add(Me.cbtHideAdjNote)
        Me.pnlAdjNote.Controls.Add(Me.lblAdjNote)
        Me.pnlAdjNote.Location = New System.Drawing.Point(435, 208)
        Me.pnlAdjNote.Name = "pnlAdjNote"
        Me.pnlAdjNote.Size = New System.Drawing.Size(167, 59)
        Me.pnlAdjNote.TabIndex = 41
        Me.pnlAdjNote.Visible = False
        '
        'cbtHideAdjNote
        '
        Me.cbtHideAdjNote.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbtHideAdjNote.BackColor = System.Drawing.Color.Transparent
        Me.cbtHideAdjNote.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cbtHideAdjNote.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtHideAdjNote.FlatAppearance.BorderSize = 0
        Me.cbtHideAdjNote.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Silver
        Me.cbtHideAdjNote.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbtHideAdjNote.Image = CType(resources.GetObject("cbtHideAdjNote.Image"), System.Drawing.Image)
        Me.cbtHideAdjNote.Location = New System.Drawing.Point(147, -3)
        Me.cbtHideAdjNote.Name = "cbtHideAdjNote"
        Me.cbtHideAdjNote.Size = New System.Drawing.Size(18, 20)
        Me.cbtHideAdjNote.TabIndex = 15
        Me.cbtHideAdjNote.TabStop = False
        Me.cbtHideAdjNote.UseVisualStyleBackColor = False
        '
        'lblAdjNote
        '
        Me.lblAdjNote.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAdjNote.ForeColor = System.Drawing.Color.Blue
        Me.lblAdjNote.Location = New System.Drawing.Point(7, 8)
        Me.lblAdjNote.Name = "lblAdjNote"
        Me.lblAdjNote.Size = New System.Drawing.Size(150, 39)
        Me.lblAdjNote.TabIndex = 0
        Me.lblAdjNote.Text = "Enter adjustments totalling $----"
        '
        'pnlScreen4
        '
        Me.pnlScreen4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlScreen4.BackColor = System.Drawing.Color.Ivory
        Me.pnlScreen4.Location = New System.Drawing.Point(702, 370)
        Me.pnlScreen4.Name = "pnlScreen4"
        Me.pnlScreen4.Size = New System.Drawing.Size(18, 23)
        Me.pnlScreen4.TabIndex = 38
        '
        'pnlScreen3
        '
        Me.pnlScreen3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlScreen3.BackColor = System.Drawing.Color.PaleTurquoise
        Me.pnlScreen3.Location = New System.Drawing.Point(702, 0)
        Me.pnlScreen3.Name = "pnlScreen3"
        Me.pnlScreen3.Size = New System.Drawing.Size(18, 31)
        Me.pnlScreen3.TabIndex = 37
        '
        'lblExpCategory
        '
        Me.lblExpCategory.BackColor = System.Drawing.Color.PaleTurquoise
        Me.lblExpCategory.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblExpCategory.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExpCategory.Location = New System.Drawing.Point(0, 0)
        Me.lblExpCategory.Name = "lblExpCategory"
        Me.lblExpCategory.Size = New System.Drawing.Size(180, 31)
        Me.lblExpCategory.TabIndex = 0
        Me.lblExpCategory.Text = "Category"
        Me.lblExpCategory.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'pnlExpCatTot
        '
        Me.pnlExpCatTot.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnlExpCatTot.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlExpCatTot.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlExpCatTot.Location = New System.Drawing.Point(0, 370)
        Me.pnlExpCatTot.Name = "pnlExpCatTot"
        Me.pnlExpCatTot.Size = New System.Drawing.Size(180, 43)
        Me.pnlExpCatTot.TabIndex = 35
        '
        'pnlExpCat
        '
        Me.pnlExpCat.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlExpCat.Location = New System.Drawing.Point(0, 31)
        Me.pnlExpCat.Name = "pnlExpCat"
        Me.pnlExpCat.Size = New System.Drawing.Size(180, 171)
        Me.pnlExpCat.TabIndex = 32
        '
        'pnlExpCatHeader
        '
        Me.pnlExpCatHeader.BackColor = System.Drawing.Color.PaleTurquoise
        Me.pnlExpCatHeader.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlExpCatHeader.Controls.Add(Me.cbtHideExpAdj)
        Me.pnlExpCatHeader.Controls.Add(Me.cbtShowExpAdj)
        Me.pnlExpCatHeader.Controls.Add(Me.cbtHideAllAdj)
        Me.pnlExpCatHeader.Controls.Add(Me.cbtShowAllAdj)
        Me.pnlExpCatHeader.Controls.Add(Me.lblExpWeekly)
        Me.pnlExpCatHeader.Controls.Add(Me.lblExpNotes)
        Me.pnlExpCatHeader.Controls.Add(Me.lblExpPeriod)
        Me.pnlExpCatHeader.Controls.Add(Me.lblExpPerAlt)
        Me.pnlExpCatHeader.Controls.Add(Me.lblExpCurAvl)
        Me.pnlExpCatHeader.Controls.Add(Me.lblExpAvlAdj)
        Me.pnlExpCatHeader.Controls.Add(Me.lblExpExpAdj)
        Me.pnlExpCatHeader.Location = New System.Drawing.Point(180, 0)
        Me.pnlExpCatHeader.Name = "pnlExpCatHeader"
        Me.pnlExpCatHeader.Size = New System.Drawing.Size(928, 31)
        Me.pnlExpCatHeader.TabIndex = 31
        '
        'cbtHideExpAdj
        '
        Me.cbtHideExpAdj.BackgroundImage = CType(resources.GetObject("cbtHideExpAdj.BackgroundImage"), System.Drawing.Image)
        Me.cbtHideExpAdj.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cbtHideExpAdj.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtHideExpAdj.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbtHideExpAdj.Location = New System.Drawing.Point(86, 2)
        Me.cbtHideExpAdj.Margin = New System.Windows.Forms.Padding(0)
        Me.cbtHideExpAdj.Name = "cbtHideExpAdj"
        Me.cbtHideExpAdj.Size = New System.Drawing.Size(12, 12)
        Me.cbtHideExpAdj.TabIndex = 215
        Me.cbtHideExpAdj.TabStop = False
        Me.cbtHideExpAdj.UseVisualStyleBackColor = True
        '
        'cbtShowExpAdj
        '
        Me.cbtShowExpAdj.BackgroundImage = CType(resources.GetObject("cbtShowExpAdj.BackgroundImage"), System.Drawing.Image)
        Me.cbtShowExpAdj.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cbtShowExpAdj.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtShowExpAdj.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbtShowExpAdj.Location = New System.Drawing.Point(86, 2)
        Me.cbtShowExpAdj.Margin = New System.Windows.Forms.Padding(0)
        Me.cbtShowExpAdj.Name = "cbtShowExpAdj"
        Me.cbtShowExpAdj.Size = New System.Drawing.Size(12, 12)
        Me.cbtShowExpAdj.TabIndex = 216
        Me.cbtShowExpAdj.TabStop = False
        Me.cbtShowExpAdj.UseVisualStyleBackColor = True
        Me.cbtShowExpAdj.Visible = False
        '
        'cbtHideAllAdj
        '
        Me.cbtHideAllAdj.BackgroundImage = CType(resources.GetObject("cbtHideAllAdj.BackgroundImage"), System.Drawing.Image)
        Me.cbtHideAllAdj.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cbtHideAllAdj.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtHideAllAdj.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbtHideAllAdj.Location = New System.Drawing.Point(184, 15)
        Me.cbtHideAllAdj.Margin = New System.Windows.Forms.Padding(0)
        Me.cbtHideAllAdj.Name = "cbtHideAllAdj"
        Me.cbtHideAllAdj.Size = New System.Drawing.Size(12, 12)
        Me.cbtHideAllAdj.TabIndex = 214
        Me.cbtHideAllAdj.TabStop = False
        Me.cbtHideAllAdj.UseVisualStyleBackColor = True
        '
        'cbtShowAllAdj
        '
        Me.cbtShowAllAdj.BackgroundImage = CType(resources.GetObject("cbtShowAllAdj.BackgroundImage"), System.Drawing.Image)
        Me.cbtShowAllAdj.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cbtShowAllAdj.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtShowAllAdj.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbtShowAllAdj.Location = New System.Drawing.Point(184, 15)
        Me.cbtShowAllAdj.Margin = New System.Windows.Forms.Padding(0)
        Me.cbtShowAllAdj.Name = "cbtShowAllAdj"
        Me.cbtShowAllAdj.Size = New System.Drawing.Size(12, 12)
        Me.cbtShowAllAdj.TabIndex = 213
        Me.cbtShowAllAdj.TabStop = False
        Me.cbtShowAllAdj.UseVisualStyleBackColor = True
        Me.cbtShowAllAdj.Visible = False
        '
        'lblExpWeekly
        '
        Me.lblExpWeekly.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExpWeekly.Location = New System.Drawing.Point(520, 0)
        Me.lblExpWeekly.Name = "lblExpWeekly"
        Me.lblExpWeekly.Size = New System.Drawing.Size(108, 30)
        Me.lblExpWeekly.TabIndex = 7
        Me.lblExpWeekly.Text = "Weekly      Allotment"
        Me.lblExpWeekly.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'lblExpNotes
        '
        Me.lblExpNotes.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExpNotes.Location = New System.Drawing.Point(628, 0)
        Me.lblExpNotes.Name = "lblExpNotes"
        Me.lblExpNotes.Size = New System.Drawing.Size(300, 30)
        Me.lblExpNotes.TabIndex = 6
        Me.lblExpNotes.Text = "Notes"
        Me.lblExpNotes.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'lblExpPeriod
        '
        Me.lblExpPeriod.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExpPeriod.Location = New System.Drawing.Point(412, 0)
        Me.lblExpPeriod.Name = "lblExpPeriod"
        Me.lblExpPeriod.Size = New System.Drawing.Size(108, 30)
        Me.lblExpPeriod.TabIndex = 5
        Me.lblExpPeriod.Text = "Periodicity"
        Me.lblExpPeriod.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'lblExpPerAlt
        '
        Me.lblExpPerAlt.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExpPerAlt.Location = New System.Drawing.Point(304, 0)
        Me.lblExpPerAlt.Name = "lblExpPerAlt"
        Me.lblExpPerAlt.Size = New System.Drawing.Size(108, 30)
        Me.lblExpPerAlt.TabIndex = 4
        Me.lblExpPerAlt.Text = "Periodical Allotment"
        Me.lblExpPerAlt.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'lblExpCurAvl
        '
        Me.lblExpCurAvl.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExpCurAvl.Location = New System.Drawing.Point(196, 0)
        Me.lblExpCurAvl.Name = "lblExpCurAvl"
        Me.lblExpCurAvl.Size = New System.Drawing.Size(108, 30)
        Me.lblExpCurAvl.TabIndex = 3
        Me.lblExpCurAvl.Text = "Currently Available"
        Me.lblExpCurAvl.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'lblExpAvlAdj
        '
        Me.lblExpAvlAdj.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExpAvlAdj.Location = New System.Drawing.Point(98, 0)
        Me.lblExpAvlAdj.Name = "lblExpAvlAdj"
        Me.lblExpAvlAdj.Size = New System.Drawing.Size(98, 30)
        Me.lblExpAvlAdj.TabIndex = 2
        Me.lblExpAvlAdj.Text = "Allocation Adjustment"
        Me.lblExpAvlAdj.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'lblExpExpAdj
        '
        Me.lblExpExpAdj.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExpExpAdj.Location = New System.Drawing.Point(0, 0)
        Me.lblExpExpAdj.Name = "lblExpExpAdj"
        Me.lblExpExpAdj.Size = New System.Drawing.Size(98, 30)
        Me.lblExpExpAdj.TabIndex = 1
        Me.lblExpExpAdj.Text = "Expense Adjustment"
        Me.lblExpExpAdj.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'pnlExpCatTotals
        '
        Me.pnlExpCatTotals.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnlExpCatTotals.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlExpCatTotals.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlExpCatTotals.Location = New System.Drawing.Point(180, 370)
        Me.pnlExpCatTotals.Name = "pnlExpCatTotals"
        Me.pnlExpCatTotals.Size = New System.Drawing.Size(542, 23)
        Me.pnlExpCatTotals.TabIndex = 33
        '
        'HScrollExp
        '
        Me.HScrollExp.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HScrollExp.Location = New System.Drawing.Point(180, 393)
        Me.HScrollExp.Name = "HScrollExp"
        Me.HScrollExp.Size = New System.Drawing.Size(540, 18)
        Me.HScrollExp.TabIndex = 33
        '
        'VScrollExp
        '
        Me.VScrollExp.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.VScrollExp.Location = New System.Drawing.Point(702, 31)
        Me.VScrollExp.Name = "VScrollExp"
        Me.VScrollExp.Size = New System.Drawing.Size(18, 339)
        Me.VScrollExp.TabIndex = 0
        '
        'pnlExpCatData
        '
        Me.pnlExpCatData.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlExpCatData.Location = New System.Drawing.Point(180, 31)
        Me.pnlExpCatData.Name = "pnlExpCatData"
        Me.pnlExpCatData.Size = New System.Drawing.Size(519, 171)
        Me.pnlExpCatData.TabIndex = 34
        '
        'tabIncome
        '
        Me.tabIncome.Controls.Add(Me.pnlIncCatMain)
        Me.tabIncome.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabIncome.Location = New System.Drawing.Point(4, 24)
        Me.tabIncome.Name = "tabIncome"
        Me.tabIncome.Padding = New System.Windows.Forms.Padding(3)
        Me.tabIncome.Size = New System.Drawing.Size(722, 413)
        Me.tabIncome.TabIndex = 1
        Me.tabIncome.Text = "Income Categories"
        Me.tabIncome.UseVisualStyleBackColor = True
        '
        'pnlIncCatMain
        '
        Me.pnlIncCatMain.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlIncCatMain.BackColor = System.Drawing.Color.Ivory
        Me.pnlIncCatMain.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlIncCatMain.Controls.Add(Me.pnlFreeAssetNote)
        Me.pnlIncCatMain.Controls.Add(Me.pnlScreen6)
        Me.pnlIncCatMain.Controls.Add(Me.pnlScreen5)
        Me.pnlIncCatMain.Controls.Add(Me.HScrollInc)
        Me.pnlIncCatMain.Controls.Add(Me.lblIncome)
        Me.pnlIncCatMain.Controls.Add(Me.pnlIncCatTot)
        Me.pnlIncCatMain.Controls.Add(Me.pnlIncCat)
        Me.pnlIncCatMain.Controls.Add(Me.pnlIncCatHeader)
        Me.pnlIncCatMain.Controls.Add(Me.pnlIncCatTotals)
        Me.pnlIncCatMain.Controls.Add(Me.VScrollInc)
        Me.pnlIncCatMain.Controls.Add(Me.pnlIncCatData)
        Me.pnlIncCatMain.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlIncCatMain.Location = New System.Drawing.Point(0, 0)
        Me.pnlIncCatMain.Name = "pnlIncCatMain"
        Me.pnlIncCatMain.Size = New System.Drawing.Size(722, 413)
        Me.pnlIncCatMain.TabIndex = 30
        '
        'pnlFreeAssetNote
        '
        Me.pnlFreeAssetNote.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.pnlFreeAssetNote.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlFreeAssetNote.Controls.Add(Me.cbtHideFANote)
        Me.pnlFreeAssetNote.Controls.Add(Me.lblFreeAssetNote)
        Me.pnlFreeAssetNote.Location = New System.Drawing.Point(416, 140)
        Me.pnlFreeAssetNote.Name = "pnlFreeAssetNote"
        Me.pnlFreeAssetNote.Size = New System.Drawing.Size(167, 79)
        Me.pnlFreeAssetNote.TabIndex = 40
        Me.pnlFreeAssetNote.Visible = False
        '
        'cbtHideFANote
        '
        Me.cbtHideFANote.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbtHideFANote.BackColor = System.Drawing.Color.Transparent
        Me.cbtHideFANote.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cbtHideFANote.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtHideFANote.FlatAppearance.BorderSize = 0
        Me.cbtHideFANote.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Silver
        Me.cbtHideFANote.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbtHideFANote.Image = CType(resources.GetObject("cbtHideFANote.Image"), System.Drawing.Image)
        Me.cbtHideFANote.Location = New System.Drawing.Point(147, -3)
        Me.cbtHideFANote.Name = "cbtHideFANote"
        Me.cbtHideFANote.Size = New System.Drawing.Size(18, 20)
        Me.cbtHideFANote.TabIndex = 15
        Me.cbtHideFANote.TabStop = False
        Me.cbtHideFANote.UseVisualStyleBackColor = False
        '
        'lblFreeAssetNote
        '
        Me.lblFreeAssetNote.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFreeAssetNote.ForeColor = System.Drawing.Color.Blue
        Me.lblFreeAssetNote.Location = New System.Drawing.Point(7, 8)
        Me.lblFreeAssetNote.Name = "lblFreeAssetNote"
        Me.lblFreeAssetNote.Size = New System.Drawing.Size(150, 65)
        Me.lblFreeAssetNote.TabIndex = 0
        Me.lblFreeAssetNote.Text = "Negative allotments will increase Free Assets.  Positive allotments will decrease" & _
            " Free Assets."
        '
        'pnlScreen6
        '
        Me.pnlScreen6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlScreen6.BackColor = System.Drawing.Color.Ivory
        Me.pnlScreen6.Location = New System.Drawing.Point(702, 370)
        Me.pnlScreen6.Name = "pnlScreen6"
        Me.pnlScreen6.Size = New System.Drawing.Size(18, 23)
        Me.pnlScreen6.TabIndex = 39
        '
        'pnlScreen5
        '
        Me.pnlScreen5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlScreen5.BackColor = System.Drawing.Color.PaleTurquoise
        Me.pnlScreen5.Location = New System.Drawing.Point(702, 0)
        Me.pnlScreen5.Name = "pnlScreen5"
        Me.pnlScreen5.Size = New System.Drawing.Size(18, 31)
        Me.pnlScreen5.TabIndex = 38
        '
        'HScrollInc
        '
        Me.HScrollInc.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HScrollInc.Location = New System.Drawing.Point(180, 393)
        Me.HScrollInc.Name = "HScrollInc"
        Me.HScrollInc.Size = New System.Drawing.Size(540, 18)
        Me.HScrollInc.TabIndex = 36
        '
        'lblIncome
        '
        Me.lblIncome.BackColor = System.Drawing.Color.PaleTurquoise
        Me.lblIncome.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblIncome.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIncome.Location = New System.Drawing.Point(0, 0)
        Me.lblIncome.Name = "lblIncome"
        Me.lblIncome.Size = New System.Drawing.Size(180, 31)
        Me.lblIncome.TabIndex = 0
        Me.lblIncome.Text = "Category"
        Me.lblIncome.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'pnlIncCatTot
        '
        Me.pnlIncCatTot.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnlIncCatTot.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlIncCatTot.Location = New System.Drawing.Point(0, 370)
        Me.pnlIncCatTot.Name = "pnlIncCatTot"
        Me.pnlIncCatTot.Size = New System.Drawing.Size(180, 43)
        Me.pnlIncCatTot.TabIndex = 35
        '
        'pnlIncCat
        '
        Me.pnlIncCat.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlIncCat.Location = New System.Drawing.Point(0, 31)
        Me.pnlIncCat.Name = "pnlIncCat"
        Me.pnlIncCat.Size = New System.Drawing.Size(180, 67)
        Me.pnlIncCat.TabIndex = 32
        '
        'pnlIncCatHeader
        '
        Me.pnlIncCatHeader.BackColor = System.Drawing.Color.PaleTurquoise
        Me.pnlIncCatHeader.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlIncCatHeader.Controls.Add(Me.cbtHideIncAll)
        Me.pnlIncCatHeader.Controls.Add(Me.cbtShowIncAll)
        Me.pnlIncCatHeader.Controls.Add(Me.lblIncWeekly)
        Me.pnlIncCatHeader.Controls.Add(Me.lblIncNotes)
        Me.pnlIncCatHeader.Controls.Add(Me.lblIncPeriod)
        Me.pnlIncCatHeader.Controls.Add(Me.lblIncPerAlt)
        Me.pnlIncCatHeader.Controls.Add(Me.lblIncCurAvl)
        Me.pnlIncCatHeader.Controls.Add(Me.lblIncAvlAdj)
        Me.pnlIncCatHeader.Controls.Add(Me.lblIncExpAdj)
        Me.pnlIncCatHeader.Location = New System.Drawing.Point(180, 0)
        Me.pnlIncCatHeader.Name = "pnlIncCatHeader"
        Me.pnlIncCatHeader.Size = New System.Drawing.Size(928, 31)
        Me.pnlIncCatHeader.TabIndex = 31
        '
        'cbtHideIncAll
        '
        Me.cbtHideIncAll.BackgroundImage = CType(resources.GetObject("cbtHideIncAll.BackgroundImage"), System.Drawing.Image)
        Me.cbtHideIncAll.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cbtHideIncAll.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtHideIncAll.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbtHideIncAll.Location = New System.Drawing.Point(184, 15)
        Me.cbtHideIncAll.Margin = New System.Windows.Forms.Padding(0)
        Me.cbtHideIncAll.Name = "cbtHideIncAll"
        Me.cbtHideIncAll.Size = New System.Drawing.Size(12, 12)
        Me.cbtHideIncAll.TabIndex = 216
        Me.cbtHideIncAll.TabStop = False
        Me.cbtHideIncAll.UseVisualStyleBackColor = True
        '
        'cbtShowIncAll
        '
        Me.cbtShowIncAll.BackgroundImage = CType(resources.GetObject("cbtShowIncAll.BackgroundImage"), System.Drawing.Image)
        Me.cbtShowIncAll.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cbtShowIncAll.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtShowIncAll.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbtShowIncAll.Location = New System.Drawing.Point(184, 15)
        Me.cbtShowIncAll.Margin = New System.Windows.Forms.Padding(0)
        Me.cbtShowIncAll.Name = "cbtShowIncAll"
        Me.cbtShowIncAll.Size = New System.Drawing.Size(12, 12)
        Me.cbtShowIncAll.TabIndex = 215
        Me.cbtShowIncAll.TabStop = False
        Me.cbtShowIncAll.UseVisualStyleBackColor = True
        Me.cbtShowIncAll.Visible = False
        '
        'lblIncWeekly
        '
        Me.lblIncWeekly.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIncWeekly.Location = New System.Drawing.Point(520, 0)
        Me.lblIncWeekly.Name = "lblIncWeekly"
        Me.lblIncWeekly.Size = New System.Drawing.Size(108, 30)
        Me.lblIncWeekly.TabIndex = 7
        Me.lblIncWeekly.Text = "Weekly      Allotment"
        Me.lblIncWeekly.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'lblIncNotes
        '
        Me.lblIncNotes.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIncNotes.Location = New System.Drawing.Point(628, 0)
        Me.lblIncNotes.Name = "lblIncNotes"
        Me.lblIncNotes.Size = New System.Drawing.Size(300, 30)
        Me.lblIncNotes.TabIndex = 6
        Me.lblIncNotes.Text = "Notes"
        Me.lblIncNotes.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'lblIncPeriod
        '
        Me.lblIncPeriod.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIncPeriod.Location = New System.Drawing.Point(412, 0)
        Me.lblIncPeriod.Name = "lblIncPeriod"
        Me.lblIncPeriod.Size = New System.Drawing.Size(108, 30)
        Me.lblIncPeriod.TabIndex = 5
        Me.lblIncPeriod.Text = "Periodicity"
        Me.lblIncPeriod.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'lblIncPerAlt
        '
        Me.lblIncPerAlt.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIncPerAlt.Location = New System.Drawing.Point(304, 0)
        Me.lblIncPerAlt.Name = "lblIncPerAlt"
        Me.lblIncPerAlt.Size = New System.Drawing.Size(108, 30)
        Me.lblIncPerAlt.TabIndex = 4
        Me.lblIncPerAlt.Text = "Periodical Allotment"
        Me.lblIncPerAlt.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'lblIncCurAvl
        '
        Me.lblIncCurAvl.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIncCurAvl.Location = New System.Drawing.Point(196, 0)
        Me.lblIncCurAvl.Name = "lblIncCurAvl"
        Me.lblIncCurAvl.Size = New System.Drawing.Size(108, 30)
        Me.lblIncCurAvl.TabIndex = 3
        Me.lblIncCurAvl.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'lblIncAvlAdj
        '
        Me.lblIncAvlAdj.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIncAvlAdj.Location = New System.Drawing.Point(98, 0)
        Me.lblIncAvlAdj.Name = "lblIncAvlAdj"
        Me.lblIncAvlAdj.Size = New System.Drawing.Size(98, 30)
        Me.lblIncAvlAdj.TabIndex = 2
        Me.lblIncAvlAdj.Text = "Manual Allotment"
        Me.lblIncAvlAdj.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'lblIncExpAdj
        '
        Me.lblIncExpAdj.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIncExpAdj.Location = New System.Drawing.Point(0, 0)
        Me.lblIncExpAdj.Name = "lblIncExpAdj"
        Me.lblIncExpAdj.Size = New System.Drawing.Size(98, 30)
        Me.lblIncExpAdj.TabIndex = 1
        Me.lblIncExpAdj.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'pnlIncCatTotals
        '
        Me.pnlIncCatTotals.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnlIncCatTotals.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlIncCatTotals.Location = New System.Drawing.Point(180, 370)
        Me.pnlIncCatTotals.Name = "pnlIncCatTotals"
        Me.pnlIncCatTotals.Size = New System.Drawing.Size(542, 23)
        Me.pnlIncCatTotals.TabIndex = 33
        '
        'VScrollInc
        '
        Me.VScrollInc.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.VScrollInc.Location = New System.Drawing.Point(702, 31)
        Me.VScrollInc.Name = "VScrollInc"
        Me.VScrollInc.Size = New System.Drawing.Size(18, 339)
        Me.VScrollInc.TabIndex = 0
        '
        'pnlIncCatData
        '
        Me.pnlIncCatData.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlIncCatData.Location = New System.Drawing.Point(180, 31)
        Me.pnlIncCatData.Name = "pnlIncCatData"
        Me.pnlIncCatData.Size = New System.Drawing.Size(519, 66)
        Me.pnlIncCatData.TabIndex = 34
        '
        'tsTopstrip
        '
        Me.tsTopstrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbHistory, Me.tsbStat, Me.tsbPrintCopy, Me.tsbRefresh, Me.tsbSave, Me.tsbCatOptions, Me.tsbHelp})
        Me.tsTopstrip.Location = New System.Drawing.Point(0, 0)
        Me.tsTopstrip.Name = "tsTopstrip"
        Me.tsTopstrip.Size = New System.Drawing.Size(754, 25)
        Me.tsTopstrip.TabIndex = 1
        '
        'tsbHistory
        '
        Me.tsbHistory.AutoSize = False
        Me.tsbHistory.BackColor = System.Drawing.Color.LightSteelBlue
        Me.tsbHistory.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbHistory.Image = CType(resources.GetObject("tsbHistory.Image"), System.Drawing.Image)
        Me.tsbHistory.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbHistory.Margin = New System.Windows.Forms.Padding(3, 1, 3, 2)
        Me.tsbHistory.Name = "tsbHistory"
        Me.tsbHistory.Size = New System.Drawing.Size(85, 22)
        Me.tsbHistory.Text = "View History"
        Me.tsbHistory.ToolTipText = "View history of activity for a category"
        '
        'tsbStat
        '
        Me.tsbStat.AutoSize = False
        Me.tsbStat.BackColor = System.Drawing.Color.LightSteelBlue
        Me.tsbStat.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbStat.Image = CType(resources.GetObject("tsbStat.Image"), System.Drawing.Image)
        Me.tsbStat.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbStat.Margin = New System.Windows.Forms.Padding(3, 1, 3, 2)
        Me.tsbStat.Name = "tsbStat"
        Me.tsbStat.Size = New System.Drawing.Size(85, 22)
        Me.tsbStat.Text = "View Statistics"
        Me.tsbStat.ToolTipText = "View spending statistics for a category"
        '
        'tsbPrintCopy
        '
        Me.tsbPrintCopy.AutoSize = False
        Me.tsbPrintCopy.BackColor = System.Drawing.Color.LightSteelBlue
        Me.tsbPrintCopy.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbPrintCopy.Image = CType(resources.GetObject("tsbPrintCopy.Image"), System.Drawing.Image)
        Me.tsbPrintCopy.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPrintCopy.Margin = New System.Windows.Forms.Padding(3, 1, 3, 2)
        Me.tsbPrintCopy.Name = "tsbPrintCopy"
        Me.tsbPrintCopy.Size = New System.Drawing.Size(85, 22)
        Me.tsbPrintCopy.Text = "Print / Copy"
        Me.tsbPrintCopy.ToolTipText = "Printer friendly version with option to copy data to your clipboard"
        '
        'tsbRefresh
        '
        Me.tsbRefresh.AutoSize = False
        Me.tsbRefresh.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.tsbRefresh.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbRefresh.Image = CType(resources.GetObject("tsbRefresh.Image"), System.Drawing.Image)
        Me.tsbRefresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbRefresh.Margin = New System.Windows.Forms.Padding(3, 1, 3, 2)
        Me.tsbRefresh.Name = "tsbRefresh"
        Me.tsbRefresh.Size = New System.Drawing.Size(85, 22)
        Me.tsbRefresh.Text = "Refresh"
        Me.tsbRefresh.ToolTipText = "Refresh to capture all new entries"
        '
        'tsbSave
        '
        Me.tsbSave.AutoSize = False
        Me.tsbSave.BackColor = System.Drawing.Color.LimeGreen
        Me.tsbSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbSave.Image = CType(resources.GetObject("tsbSave.Image"), System.Drawing.Image)
        Me.tsbSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSave.Margin = New System.Windows.Forms.Padding(3, 1, 3, 2)
        Me.tsbSave.Name = "tsbSave"
        Me.tsbSave.Size = New System.Drawing.Size(85, 22)
        Me.tsbSave.Text = "Save"
        Me.tsbSave.ToolTipText = "Save changes"
        '
        'tsbCatOptions
        '
        Me.tsbCatOptions.BackColor = System.Drawing.Color.CadetBlue
        Me.tsbCatOptions.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbCatOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tmuNewCat, Me.tmuChangeCat, Me.tmuDeleteCat, Me.tmuSortCat})
        Me.tsbCatOptions.Image = CType(resources.GetObject("tsbCatOptions.Image"), System.Drawing.Image)
        Me.tsbCatOptions.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCatOptions.Margin = New System.Windows.Forms.Padding(3, 1, 3, 2)
        Me.tsbCatOptions.Name = "tsbCatOptions"
        Me.tsbCatOptions.Size = New System.Drawing.Size(122, 22)
        Me.tsbCatOptions.Text = "Manage Categories"
        Me.tsbCatOptions.ToolTipText = "Create, Change, or Delete categories"
        '
        'tmuNewCat
        '
        Me.tmuNewCat.BackColor = System.Drawing.Color.CadetBlue
        Me.tmuNewCat.Name = "tmuNewCat"
        Me.tmuNewCat.Size = New System.Drawing.Size(166, 22)
        Me.tmuNewCat.Text = "New Category"
        '
        'tmuChangeCat
        '
        Me.tmuChangeCat.BackColor = System.Drawing.Color.CadetBlue
        Me.tmuChangeCat.Name = "tmuChangeCat"
        Me.tmuChangeCat.Size = New System.Drawing.Size(166, 22)
        Me.tmuChangeCat.Text = "Change Category"
        '
        'tmuDeleteCat
        '
        Me.tmuDeleteCat.BackColor = System.Drawing.Color.CadetBlue
        Me.tmuDeleteCat.Name = "tmuDeleteCat"
        Me.tmuDeleteCat.Size = New System.Drawing.Size(166, 22)
        Me.tmuDeleteCat.Text = "Delete Category"
        '
        'tmuSortCat
        '
        Me.tmuSortCat.BackColor = System.Drawing.Color.CadetBlue
        Me.tmuSortCat.Name = "tmuSortCat"
        Me.tmuSortCat.Size = New System.Drawing.Size(166, 22)
        Me.tmuSortCat.Text = "Change Order"
        '
        'tsbHelp
        '
        Me.tsbHelp.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.tsbHelp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbHelp.Image = CType(resources.GetObject("tsbHelp.Image"), System.Drawing.Image)
        Me.tsbHelp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbHelp.Margin = New System.Windows.Forms.Padding(3, 1, 3, 2)
        Me.tsbHelp.Name = "tsbHelp"
        Me.tsbHelp.Size = New System.Drawing.Size(23, 22)
        Me.tsbHelp.ToolTipText = "Help documentation"
        '
        'pnlTotals
        '
        Me.pnlTotals.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnlTotals.BackColor = System.Drawing.Color.MistyRose
        Me.pnlTotals.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlTotals.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlTotals.Location = New System.Drawing.Point(197, 473)
        Me.pnlTotals.Name = "pnlTotals"
        Me.pnlTotals.Size = New System.Drawing.Size(541, 23)
        Me.pnlTotals.TabIndex = 34
        '
        'pnlTot
        '
        Me.pnlTot.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnlTot.BackColor = System.Drawing.Color.MistyRose
        Me.pnlTot.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlTot.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlTot.Location = New System.Drawing.Point(16, 473)
        Me.pnlTot.Name = "pnlTot"
        Me.pnlTot.Size = New System.Drawing.Size(181, 23)
        Me.pnlTot.TabIndex = 35
        '
        'pnlScreen1
        '
        Me.pnlScreen1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlScreen1.Location = New System.Drawing.Point(719, 472)
        Me.pnlScreen1.Name = "pnlScreen1"
        Me.pnlScreen1.Size = New System.Drawing.Size(35, 25)
        Me.pnlScreen1.TabIndex = 36
        '
        'pnlScreen2
        '
        Me.pnlScreen2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnlScreen2.Location = New System.Drawing.Point(0, 472)
        Me.pnlScreen2.Name = "pnlScreen2"
        Me.pnlScreen2.Size = New System.Drawing.Size(16, 25)
        Me.pnlScreen2.TabIndex = 37
        '
        'lblCurPeriod
        '
        Me.lblCurPeriod.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCurPeriod.AutoEllipsis = True
        Me.lblCurPeriod.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCurPeriod.ForeColor = System.Drawing.Color.Blue
        Me.lblCurPeriod.Location = New System.Drawing.Point(269, 36)
        Me.lblCurPeriod.Name = "lblCurPeriod"
        Me.lblCurPeriod.Size = New System.Drawing.Size(470, 15)
        Me.lblCurPeriod.TabIndex = 202
        Me.lblCurPeriod.Text = "Current Budget Period:  "
        Me.lblCurPeriod.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'BudgetManager
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(754, 503)
        Me.Controls.Add(Me.lblCurPeriod)
        Me.Controls.Add(Me.pnlScreen2)
        Me.Controls.Add(Me.pnlScreen1)
        Me.Controls.Add(Me.pnlTot)
        Me.Controls.Add(Me.tsTopstrip)
        Me.Controls.Add(Me.tabMain)
        Me.Controls.Add(Me.pnlTotals)
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "BudgetManager"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Budget Manager"
        Me.tabMain.ResumeLayout(False)
        Me.tabExpense.ResumeLayout(False)
        Me.pnlExpCatMain.ResumeLayout(False)
        Me.pnlAdjNote.ResumeLayout(False)
        Me.pnlExpCatHeader.ResumeLayout(False)
        Me.tabIncome.ResumeLayout(False)
        Me.pnlIncCatMain.ResumeLayout(False)
        Me.pnlFreeAssetNote.ResumeLayout(False)
        Me.pnlIncCatHeader.ResumeLayout(False)
        Me.tsTopstrip.ResumeLayout(False)
        Me.tsTopstrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
