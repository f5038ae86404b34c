<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TransPost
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

    ' Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TransPost))
        Me.cbtHelp = New System.Windows.Forms.Button
        Me.cbtCalculator = New System.Windows.Forms.Button
        Me.txbReimbAmt = New System.Windows.Forms.TextBox
        Me.StandardMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmenuHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmenuUndo = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmenuCut = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmenuCopy = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmenuPaste = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmenuSelAll = New System.Windows.Forms.ToolStripMenuItem
        Me.lblReimbAmt = New System.Windows.Forms.Label
        Me.chbReimburse = New System.Windows.Forms.CheckBox
        Me.HelpMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tshelpmenuHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.txbDocDate = New System.Windows.Forms.TextBox
        Me.txbSubAmount5 = New System.Windows.Forms.TextBox
        Me.txbSubAmount4 = New System.Windows.Forms.TextBox
        Me.txbSubAmount3 = New System.Windows.Forms.TextBox
        Me.txbSubAmount2 = New System.Windows.Forms.TextBox
        Me.txbSubAmount1 = New System.Windows.Forms.TextBox
        Me.txbTracking = New System.Windows.Forms.TextBox
        Me.txbDescription = New System.Windows.Forms.TextBox
        Me.txbAmount = New System.Windows.Forms.TextBox
        Me.rbtExpense = New System.Windows.Forms.RadioButton
        Me.lblTrgtAcct = New System.Windows.Forms.Label
        Me.cmbTrgtAcct = New System.Windows.Forms.ComboBox
        Me.cmbSubCategory5 = New System.Windows.Forms.ComboBox
        Me.cmbSubCategory4 = New System.Windows.Forms.ComboBox
        Me.cmbSubCategory3 = New System.Windows.Forms.ComboBox
        Me.cmbSubCategory2 = New System.Windows.Forms.ComboBox
        Me.cmbSubCategory1 = New System.Windows.Forms.ComboBox
        Me.chbSubdivide = New System.Windows.Forms.CheckBox
        Me.cbtClose = New System.Windows.Forms.Button
        Me.cbtSave = New System.Windows.Forms.Button
        Me.lblCategory = New System.Windows.Forms.Label
        Me.lblTracking = New System.Windows.Forms.Label
        Me.lblAccount = New System.Windows.Forms.Label
        Me.lblDescription = New System.Windows.Forms.Label
        Me.lblAmount = New System.Windows.Forms.Label
        Me.lblDocDate = New System.Windows.Forms.Label
        Me.chbVerified = New System.Windows.Forms.CheckBox
        Me.cmbCategory = New System.Windows.Forms.ComboBox
        Me.cmbAccount = New System.Windows.Forms.ComboBox
        Me.rbtIncome = New System.Windows.Forms.RadioButton
        Me.rbtTransfer = New System.Windows.Forms.RadioButton
        Me.grbExpIncTr = New System.Windows.Forms.GroupBox
        Me.txbAllocated = New System.Windows.Forms.TextBox
        Me.lblAllocated = New System.Windows.Forms.Label
        Me.cmbIncomeCat = New System.Windows.Forms.ComboBox
        Me.lblIncomeCat = New System.Windows.Forms.Label
        Me.StandardMenu.SuspendLayout()
        Me.HelpMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'cbtHelp
        '
        Me.cbtHelp.AutoSize = True
        Me.cbtHelp.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.cbtHelp.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtHelp.FlatAppearance.BorderSize = 0
        Me.cbtHelp.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.Control
        Me.cbtHelp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbtHelp.Font = New System.Drawing.Font("Franklin Gothic Demi", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtHelp.ForeColor = System.Drawing.Color.Blue
        Me.cbtHelp.Image = CType(resources.GetObject("cbtHelp.Image"), System.Drawing.Image)
        Me.cbtHelp.Location = New System.Drawing.Point(605, 289)
        Me.cbtHelp.Name = "cbtHelp"
        Me.cbtHelp.Size = New System.Drawing.Size(31, 30)
        Me.cbtHelp.TabIndex = 109
        Me.cbtHelp.TabStop = False
        Me.cbtHelp.UseVisualStyleBackColor = True
        '
        'cbtCalculator
        '
        Me.cbtCalculator.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtCalculator.Image = CType(resources.GetObject("cbtCalculator.Image"), System.Drawing.Image)
        Me.cbtCalculator.Location = New System.Drawing.Point(560, 24)
        Me.cbtCalculator.Name = "cbtCalculator"
        Me.cbtCalculator.Size = New System.Drawing.Size(32, 32)
        Me.cbtCalculator.TabIndex = 108
        Me.cbtCalculator.TabStop = False
        '
        'txbReimbAmt
        '
        Me.txbReimbAmt.ContextMenuStrip = Me.StandardMenu
        Me.txbReimbAmt.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txbReimbAmt.Location = New System.Drawing.Point(48, 288)
        Me.txbReimbAmt.Name = "txbReimbAmt"
        Me.txbReimbAmt.Size = New System.Drawing.Size(104, 21)
        Me.txbReimbAmt.TabIndex = 106
        Me.txbReimbAmt.TabStop = False
        Me.txbReimbAmt.Visible = False
        '
        'StandardMenu
        '
        Me.StandardMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmenuHelp, Me.ToolStripSeparator1, Me.tsmenuUndo, Me.ToolStripSeparator2, Me.tsmenuCut, Me.tsmenuCopy, Me.tsmenuPaste, Me.ToolStripSeparator3, Me.tsmenuSelAll})
        Me.StandardMenu.Name = "StandardMenu"
        Me.StandardMenu.Size = New System.Drawing.Size(123, 154)
        '
        'tsmenuHelp
        '
        Me.tsmenuHelp.Name = "tsmenuHelp"
        Me.tsmenuHelp.ShortcutKeyDisplayString = ""
        Me.tsmenuHelp.Size = New System.Drawing.Size(122, 22)
        Me.tsmenuHelp.Text = "Help"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(149, 6)
        '
        'tsmenuUndo
        '
        Me.tsmenuUndo.Name = "tsmenuUndo"
        Me.tsmenuUndo.Size = New System.Drawing.Size(152, 22)
        Me.tsmenuUndo.Text = "Undo"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(149, 6)
        '
        'tsmenuCut
        '
        Me.tsmenuCut.Name = "tsmenuCut"
        Me.tsmenuCut.Size = New System.Drawing.Size(152, 22)
        Me.tsmenuCut.Text = "Cut"
        '
        'tsmenuCopy
        '
        Me.tsmenuCopy.Name = "tsmenuCopy"
        Me.tsmenuCopy.Size = New System.Drawing.Size(152, 22)
        Me.tsmenuCopy.Text = "Copy"
        '
        'tsmenuPaste
        '
        Me.tsmenuPaste.Name = "tsmenuPaste"
        Me.tsmenuPaste.Size = New System.Drawing.Size(152, 22)
        Me.tsmenuPaste.Text = "Paste"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(149, 6)
        '
        'tsmenuSelAll
        '
        Me.tsmenuSelAll.Name = "tsmenuSelAll"
        Me.tsmenuSelAll.Size = New System.Drawing.Size(152, 22)
        Me.tsmenuSelAll.Text = "Select All"
        '
        'lblReimbAmt
        '
        Me.lblReimbAmt.AutoSize = True
        Me.lblReimbAmt.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReimbAmt.Location = New System.Drawing.Point(48, 271)
        Me.lblReimbAmt.Name = "lblReimbAmt"
        Me.lblReimbAmt.Size = New System.Drawing.Size(120, 14)
        Me.lblReimbAmt.TabIndex = 107
        Me.lblReimbAmt.Text = "Reimbursement Amount"
        Me.lblReimbAmt.Visible = False
        '
        'chbReimburse
        '
        Me.chbReimburse.AutoSize = True
        Me.chbReimburse.ContextMenuStrip = Me.HelpMenu
        Me.chbReimburse.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chbReimburse.Location = New System.Drawing.Point(24, 248)
        Me.chbReimburse.Name = "chbReimburse"
        Me.chbReimburse.Size = New System.Drawing.Size(197, 19)
        Me.chbReimburse.TabIndex = 105
        Me.chbReimburse.TabStop = False
        Me.chbReimburse.Text = "Loan Reimbursement Included"
        Me.chbReimburse.Visible = False
        '
        'HelpMenu
        '
        Me.HelpMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tshelpmenuHelp})
        Me.HelpMenu.Name = "HelpMenu"
        Me.HelpMenu.Size = New System.Drawing.Size(153, 48)
        '
        'tshelpmenuHelp
        '
        Me.tshelpmenuHelp.Name = "tshelpmenuHelp"
        Me.tshelpmenuHelp.ShortcutKeyDisplayString = ""
        Me.tshelpmenuHelp.Size = New System.Drawing.Size(152, 22)
        Me.tshelpmenuHelp.Text = "Help"
        '
        'txbDocDate
        '
        Me.txbDocDate.ContextMenuStrip = Me.StandardMenu
        Me.txbDocDate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txbDocDate.Location = New System.Drawing.Point(24, 88)
        Me.txbDocDate.Name = "txbDocDate"
        Me.txbDocDate.Size = New System.Drawing.Size(104, 21)
        Me.txbDocDate.TabIndex = 1
        '
        'txbSubAmount5
        '
        Me.txbSubAmount5.ContextMenuStrip = Me.StandardMenu
        Me.txbSubAmount5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txbSubAmount5.Location = New System.Drawing.Point(312, 256)
        Me.txbSubAmount5.Name = "txbSubAmount5"
        Me.txbSubAmount5.Size = New System.Drawing.Size(88, 21)
        Me.txbSubAmount5.TabIndex = 28
        Me.txbSubAmount5.Visible = False
        '
        'txbSubAmount4
        '
        Me.txbSubAmount4.ContextMenuStrip = Me.StandardMenu
        Me.txbSubAmount4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txbSubAmount4.Location = New System.Drawing.Point(312, 232)
        Me.txbSubAmount4.Name = "txbSubAmount4"
        Me.txbSubAmount4.Size = New System.Drawing.Size(88, 21)
        Me.txbSubAmount4.TabIndex = 26
        Me.txbSubAmount4.Visible = False
        '
        'txbSubAmount3
        '
        Me.txbSubAmount3.ContextMenuStrip = Me.StandardMenu
        Me.txbSubAmount3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txbSubAmount3.Location = New System.Drawing.Point(312, 208)
        Me.txbSubAmount3.Name = "txbSubAmount3"
        Me.txbSubAmount3.Size = New System.Drawing.Size(88, 21)
        Me.txbSubAmount3.TabIndex = 24
        Me.txbSubAmount3.Visible = False
        '
        'txbSubAmount2
        '
        Me.txbSubAmount2.ContextMenuStrip = Me.StandardMenu
        Me.txbSubAmount2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txbSubAmount2.Location = New System.Drawing.Point(312, 184)
        Me.txbSubAmount2.Name = "txbSubAmount2"
        Me.txbSubAmount2.Size = New System.Drawing.Size(88, 21)
        Me.txbSubAmount2.TabIndex = 22
        Me.txbSubAmount2.Visible = False
        '
        'txbSubAmount1
        '
        Me.txbSubAmount1.ContextMenuStrip = Me.StandardMenu
        Me.txbSubAmount1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txbSubAmount1.Location = New System.Drawing.Point(312, 160)
        Me.txbSubAmount1.Name = "txbSubAmount1"
        Me.txbSubAmount1.Size = New System.Drawing.Size(88, 21)
        Me.txbSubAmount1.TabIndex = 20
        Me.txbSubAmount1.Visible = False
        '
        'txbTracking
        '
        Me.txbTracking.ContextMenuStrip = Me.StandardMenu
        Me.txbTracking.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txbTracking.Location = New System.Drawing.Point(216, 136)
        Me.txbTracking.MaxLength = 50
        Me.txbTracking.Name = "txbTracking"
        Me.txbTracking.Size = New System.Drawing.Size(80, 21)
        Me.txbTracking.TabIndex = 5
        '
        'txbDescription
        '
        Me.txbDescription.ContextMenuStrip = Me.StandardMenu
        Me.txbDescription.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txbDescription.Location = New System.Drawing.Point(136, 88)
        Me.txbDescription.MaxLength = 100
        Me.txbDescription.Name = "txbDescription"
        Me.txbDescription.Size = New System.Drawing.Size(376, 21)
        Me.txbDescription.TabIndex = 2
        '
        'txbAmount
        '
        Me.txbAmount.ContextMenuStrip = Me.StandardMenu
        Me.txbAmount.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txbAmount.Location = New System.Drawing.Point(520, 88)
        Me.txbAmount.Name = "txbAmount"
        Me.txbAmount.Size = New System.Drawing.Size(104, 21)
        Me.txbAmount.TabIndex = 3
        '
        'rbtExpense
        '
        Me.rbtExpense.AutoSize = True
        Me.rbtExpense.ContextMenuStrip = Me.HelpMenu
        Me.rbtExpense.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbtExpense.Location = New System.Drawing.Point(56, 24)
        Me.rbtExpense.Name = "rbtExpense"
        Me.rbtExpense.Size = New System.Drawing.Size(73, 19)
        Me.rbtExpense.TabIndex = 50
        Me.rbtExpense.TabStop = True
        Me.rbtExpense.Text = "&Expense"
        '
        'lblTrgtAcct
        '
        Me.lblTrgtAcct.AutoSize = True
        Me.lblTrgtAcct.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTrgtAcct.Location = New System.Drawing.Point(24, 168)
        Me.lblTrgtAcct.Name = "lblTrgtAcct"
        Me.lblTrgtAcct.Size = New System.Drawing.Size(114, 15)
        Me.lblTrgtAcct.TabIndex = 103
        Me.lblTrgtAcct.Text = "Transfer To Account"
        Me.lblTrgtAcct.Visible = False
        '
        'cmbTrgtAcct
        '
        Me.cmbTrgtAcct.ContextMenuStrip = Me.HelpMenu
        Me.cmbTrgtAcct.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTrgtAcct.DropDownWidth = 300
        Me.cmbTrgtAcct.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTrgtAcct.Location = New System.Drawing.Point(24, 184)
        Me.cmbTrgtAcct.Name = "cmbTrgtAcct"
        Me.cmbTrgtAcct.Size = New System.Drawing.Size(176, 23)
        Me.cmbTrgtAcct.TabIndex = 9
        Me.cmbTrgtAcct.Visible = False
        '
        'cmbSubCategory5
        '
        Me.cmbSubCategory5.ContextMenuStrip = Me.HelpMenu
        Me.cmbSubCategory5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSubCategory5.DropDownWidth = 180
        Me.cmbSubCategory5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbSubCategory5.Location = New System.Drawing.Point(416, 256)
        Me.cmbSubCategory5.Name = "cmbSubCategory5"
        Me.cmbSubCategory5.Size = New System.Drawing.Size(168, 23)
        Me.cmbSubCategory5.TabIndex = 29
        Me.cmbSubCategory5.Visible = False
        '
        'cmbSubCategory4
        '
        Me.cmbSubCategory4.ContextMenuStrip = Me.HelpMenu
        Me.cmbSubCategory4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSubCategory4.DropDownWidth = 180
        Me.cmbSubCategory4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbSubCategory4.Location = New System.Drawing.Point(416, 232)
        Me.cmbSubCategory4.Name = "cmbSubCategory4"
        Me.cmbSubCategory4.Size = New System.Drawing.Size(168, 23)
        Me.cmbSubCategory4.TabIndex = 27
        Me.cmbSubCategory4.Visible = False
        '
        'cmbSubCategory3
        '
        Me.cmbSubCategory3.ContextMenuStrip = Me.HelpMenu
        Me.cmbSubCategory3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSubCategory3.DropDownWidth = 180
        Me.cmbSubCategory3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbSubCategory3.Location = New System.Drawing.Point(416, 208)
        Me.cmbSubCategory3.Name = "cmbSubCategory3"
        Me.cmbSubCategory3.Size = New System.Drawing.Size(168, 23)
        Me.cmbSubCategory3.TabIndex = 25
        Me.cmbSubCategory3.Visible = False
        '
        'cmbSubCategory2
        '
        Me.cmbSubCategory2.ContextMenuStrip = Me.HelpMenu
        Me.cmbSubCategory2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSubCategory2.DropDownWidth = 180
        Me.cmbSubCategory2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbSubCategory2.Location = New System.Drawing.Point(416, 184)
        Me.cmbSubCategory2.Name = "cmbSubCategory2"
        Me.cmbSubCategory2.Size = New System.Drawing.Size(168, 23)
        Me.cmbSubCategory2.TabIndex = 23
        Me.cmbSubCategory2.Visible = False
        '
        'cmbSubCategory1
        '
        Me.cmbSubCategory1.ContextMenuStrip = Me.HelpMenu
        Me.cmbSubCategory1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSubCategory1.DropDownWidth = 180
        Me.cmbSubCategory1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbSubCategory1.Location = New System.Drawing.Point(416, 160)
        Me.cmbSubCategory1.Name = "cmbSubCategory1"
        Me.cmbSubCategory1.Size = New System.Drawing.Size(168, 23)
        Me.cmbSubCategory1.TabIndex = 21
        Me.cmbSubCategory1.Visible = False
        '
        'chbSubdivide
        '
        Me.chbSubdivide.AutoSize = True
        Me.chbSubdivide.ContextMenuStrip = Me.HelpMenu
        Me.chbSubdivide.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chbSubdivide.Location = New System.Drawing.Point(464, 117)
        Me.chbSubdivide.Name = "chbSubdivide"
        Me.chbSubdivide.Size = New System.Drawing.Size(68, 19)
        Me.chbSubdivide.TabIndex = 95
        Me.chbSubdivide.TabStop = False
        Me.chbSubdivide.Text = "Multiple"
        '
        'cbtClose
        '
        Me.cbtClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cbtClose.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtClose.Location = New System.Drawing.Point(453, 293)
        Me.cbtClose.Name = "cbtClose"
        Me.cbtClose.Size = New System.Drawing.Size(128, 24)
        Me.cbtClose.TabIndex = 41
        Me.cbtClose.Text = "Close"
        '
        'cbtSave
        '
        Me.cbtSave.BackColor = System.Drawing.Color.LimeGreen
        Me.cbtSave.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtSave.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtSave.Location = New System.Drawing.Point(304, 293)
        Me.cbtSave.Name = "cbtSave"
        Me.cbtSave.Size = New System.Drawing.Size(112, 24)
        Me.cbtSave.TabIndex = 40
        Me.cbtSave.Text = "Save"
        Me.cbtSave.UseVisualStyleBackColor = False
        '
        'lblCategory
        '
        Me.lblCategory.AutoSize = True
        Me.lblCategory.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCategory.Location = New System.Drawing.Point(312, 118)
        Me.lblCategory.Name = "lblCategory"
        Me.lblCategory.Size = New System.Drawing.Size(56, 15)
        Me.lblCategory.TabIndex = 102
        Me.lblCategory.Text = "Category"
        '
        'lblTracking
        '
        Me.lblTracking.AutoSize = True
        Me.lblTracking.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTracking.Location = New System.Drawing.Point(216, 118)
        Me.lblTracking.Name = "lblTracking"
        Me.lblTracking.Size = New System.Drawing.Size(54, 15)
        Me.lblTracking.TabIndex = 101
        Me.lblTracking.Text = "Tracking"
        '
        'lblAccount
        '
        Me.lblAccount.AutoSize = True
        Me.lblAccount.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAccount.Location = New System.Drawing.Point(24, 118)
        Me.lblAccount.Name = "lblAccount"
        Me.lblAccount.Size = New System.Drawing.Size(50, 15)
        Me.lblAccount.TabIndex = 100
        Me.lblAccount.Text = "Account"
        '
        'lblDescription
        '
        Me.lblDescription.AutoSize = True
        Me.lblDescription.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDescription.Location = New System.Drawing.Point(136, 72)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(70, 15)
        Me.lblDescription.TabIndex = 99
        Me.lblDescription.Text = "Description"
        '
        'lblAmount
        '
        Me.lblAmount.AutoSize = True
        Me.lblAmount.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAmount.Location = New System.Drawing.Point(520, 72)
        Me.lblAmount.Name = "lblAmount"
        Me.lblAmount.Size = New System.Drawing.Size(49, 15)
        Me.lblAmount.TabIndex = 98
        Me.lblAmount.Text = "Amount"
        '
        'lblDocDate
        '
        Me.lblDocDate.AutoSize = True
        Me.lblDocDate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDocDate.Location = New System.Drawing.Point(24, 72)
        Me.lblDocDate.Name = "lblDocDate"
        Me.lblDocDate.Size = New System.Drawing.Size(33, 15)
        Me.lblDocDate.TabIndex = 97
        Me.lblDocDate.Text = "Date"
        '
        'chbVerified
        '
        Me.chbVerified.AutoSize = True
        Me.chbVerified.ContextMenuStrip = Me.HelpMenu
        Me.chbVerified.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chbVerified.Location = New System.Drawing.Point(24, 224)
        Me.chbVerified.Name = "chbVerified"
        Me.chbVerified.Size = New System.Drawing.Size(66, 19)
        Me.chbVerified.TabIndex = 96
        Me.chbVerified.TabStop = False
        Me.chbVerified.Text = "Verified"
        '
        'cmbCategory
        '
        Me.cmbCategory.ContextMenuStrip = Me.HelpMenu
        Me.cmbCategory.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCategory.DropDownWidth = 180
        Me.cmbCategory.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCategory.Location = New System.Drawing.Point(312, 136)
        Me.cmbCategory.Name = "cmbCategory"
        Me.cmbCategory.Size = New System.Drawing.Size(168, 23)
        Me.cmbCategory.TabIndex = 6
        '
        'cmbAccount
        '
        Me.cmbAccount.ContextMenuStrip = Me.HelpMenu
        Me.cmbAccount.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAccount.DropDownWidth = 300
        Me.cmbAccount.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbAccount.Location = New System.Drawing.Point(24, 136)
        Me.cmbAccount.Name = "cmbAccount"
        Me.cmbAccount.Size = New System.Drawing.Size(176, 23)
        Me.cmbAccount.TabIndex = 4
        '
        'rbtIncome
        '
        Me.rbtIncome.AutoSize = True
        Me.rbtIncome.ContextMenuStrip = Me.HelpMenu
        Me.rbtIncome.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbtIncome.Location = New System.Drawing.Point(208, 24)
        Me.rbtIncome.Name = "rbtIncome"
        Me.rbtIncome.Size = New System.Drawing.Size(66, 19)
        Me.rbtIncome.TabIndex = 51
        Me.rbtIncome.Text = "&Income"
        '
        'rbtTransfer
        '
        Me.rbtTransfer.AutoSize = True
        Me.rbtTransfer.ContextMenuStrip = Me.HelpMenu
        Me.rbtTransfer.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbtTransfer.Location = New System.Drawing.Point(360, 24)
        Me.rbtTransfer.Name = "rbtTransfer"
        Me.rbtTransfer.Size = New System.Drawing.Size(71, 19)
        Me.rbtTransfer.TabIndex = 52
        Me.rbtTransfer.Text = "&Transfer"
        '
        'grbExpIncTr
        '
        Me.grbExpIncTr.Location = New System.Drawing.Point(32, 8)
        Me.grbExpIncTr.Name = "grbExpIncTr"
        Me.grbExpIncTr.Size = New System.Drawing.Size(496, 48)
        Me.grbExpIncTr.TabIndex = 104
        Me.grbExpIncTr.TabStop = False
        '
        'txbAllocated
        '
        Me.txbAllocated.ContextMenuStrip = Me.StandardMenu
        Me.txbAllocated.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txbAllocated.Location = New System.Drawing.Point(520, 136)
        Me.txbAllocated.Name = "txbAllocated"
        Me.txbAllocated.Size = New System.Drawing.Size(104, 21)
        Me.txbAllocated.TabIndex = 8
        Me.txbAllocated.Visible = False
        '
        'lblAllocated
        '
        Me.lblAllocated.AutoSize = True
        Me.lblAllocated.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAllocated.Location = New System.Drawing.Point(522, 118)
        Me.lblAllocated.Name = "lblAllocated"
        Me.lblAllocated.Size = New System.Drawing.Size(57, 15)
        Me.lblAllocated.TabIndex = 111
        Me.lblAllocated.Text = "Allocated"
        Me.lblAllocated.Visible = False
        '
        'cmbIncomeCat
        '
        Me.cmbIncomeCat.ContextMenuStrip = Me.HelpMenu
        Me.cmbIncomeCat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbIncomeCat.DropDownWidth = 180
        Me.cmbIncomeCat.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbIncomeCat.Location = New System.Drawing.Point(334, 136)
        Me.cmbIncomeCat.Name = "cmbIncomeCat"
        Me.cmbIncomeCat.Size = New System.Drawing.Size(168, 23)
        Me.cmbIncomeCat.TabIndex = 7
        Me.cmbIncomeCat.Visible = False
        '
        'lblIncomeCat
        '
        Me.lblIncomeCat.AutoSize = True
        Me.lblIncomeCat.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIncomeCat.Location = New System.Drawing.Point(337, 118)
        Me.lblIncomeCat.Name = "lblIncomeCat"
        Me.lblIncomeCat.Size = New System.Drawing.Size(90, 15)
        Me.lblIncomeCat.TabIndex = 113
        Me.lblIncomeCat.Text = "Income Source"
        Me.lblIncomeCat.Visible = False
        '
        'TransPost
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(648, 330)
        Me.Controls.Add(Me.lblIncomeCat)
        Me.Controls.Add(Me.cmbIncomeCat)
        Me.Controls.Add(Me.lblAllocated)
        Me.Controls.Add(Me.txbAllocated)
        Me.Controls.Add(Me.cbtHelp)
        Me.Controls.Add(Me.cbtCalculator)
        Me.Controls.Add(Me.txbReimbAmt)
        Me.Controls.Add(Me.lblReimbAmt)
        Me.Controls.Add(Me.chbReimburse)
        Me.Controls.Add(Me.txbDocDate)
        Me.Controls.Add(Me.txbSubAmount5)
        Me.Controls.Add(Me.txbSubAmount4)
        Me.Controls.Add(Me.txbSubAmount3)
        Me.Controls.Add(Me.txbSubAmount2)
        Me.Controls.Add(Me.txbSubAmount1)
        Me.Controls.Add(Me.txbTracking)
        Me.Controls.Add(Me.txbDescription)
        Me.Controls.Add(Me.txbAmount)
        Me.Controls.Add(Me.rbtExpense)
        Me.Controls.Add(Me.lblTrgtAcct)
        Me.Controls.Add(Me.cmbTrgtAcct)
        Me.Controls.Add(Me.cmbSubCategory5)
        Me.Controls.Add(Me.cmbSubCategory4)
        Me.Controls.Add(Me.cmbSubCategory3)
        Me.Controls.Add(Me.cmbSubCategory2)
        Me.Controls.Add(Me.cmbSubCategory1)
        Me.Controls.Add(Me.chbSubdivide)
        Me.Controls.Add(Me.cbtClose)
        Me.Controls.Add(Me.cbtSave)
        Me.Controls.Add(Me.lblCategory)
        Me.Controls.Add(Me.lblTracking)
        Me.Controls.Add(Me.lblAccount)
        Me.Controls.Add(Me.lblDescription)
        Me.Controls.Add(Me.lblAmount)
        Me.Controls.Add(Me.lblDocDate)
        Me.Controls.Add(Me.chbVerified)
        Me.Controls.Add(Me.cmbCategory)
        Me.Controls.Add(Me.cmbAccount)
        Me.Controls.Add(Me.rbtIncome)
        Me.Controls.Add(Me.rbtTransfer)
        Me.Controls.Add(Me.grbExpIncTr)
        Me.rbtExpense.Checked = True
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "TransPost"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Transaction Entry"
        Me.StandardMenu.ResumeLayout(False)
        Me.HelpMenu.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents cbtHelp As System.Windows.Forms.Button
    Friend WithEvents cbtCalculator As System.Windows.Forms.Button
    Friend WithEvents txbReimbAmt As System.Windows.Forms.TextBox
    Friend WithEvents lblReimbAmt As System.Windows.Forms.Label
    Friend WithEvents chbReimburse As System.Windows.Forms.CheckBox
    Friend WithEvents txbDocDate As System.Windows.Forms.TextBox
    Friend WithEvents txbSubAmount5 As System.Windows.Forms.TextBox
    Friend WithEvents txbSubAmount4 As System.Windows.Forms.TextBox
    Friend WithEvents txbSubAmount3 As System.Windows.Forms.TextBox
    Friend WithEvents txbSubAmount2 As System.Windows.Forms.TextBox
    Friend WithEvents txbSubAmount1 As System.Windows.Forms.TextBox
    Friend WithEvents txbTracking As System.Windows.Forms.TextBox
    Friend WithEvents txbDescription As System.Windows.Forms.TextBox
    Friend WithEvents txbAmount As System.Windows.Forms.TextBox
    Friend WithEvents rbtExpense As System.Windows.Forms.RadioButton
    Friend WithEvents lblTrgtAcct As System.Windows.Forms.Label
    Friend WithEvents cmbTrgtAcct As System.Windows.Forms.ComboBox
    Friend WithEvents cmbSubCategory5 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbSubCategory4 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbSubCategory3 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbSubCategory2 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbSubCategory1 As System.Windows.Forms.ComboBox
    Friend WithEvents chbSubdivide As System.Windows.Forms.CheckBox
    Friend WithEvents cbtClose As System.Windows.Forms.Button
    Friend WithEvents cbtSave As System.Windows.Forms.Button
    Friend WithEvents lblCategory As System.Windows.Forms.Label
    Friend WithEvents lblTracking As System.Windows.Forms.Label
    Friend WithEvents lblAccount As System.Windows.Forms.Label
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents lblAmount As System.Windows.Forms.Label
    Friend WithEvents lblDocDate As System.Windows.Forms.Label
    Friend WithEvents chbVerified As System.Windows.Forms.CheckBox
    Friend WithEvents cmbCategory As System.Windows.Forms.ComboBox
    Friend WithEvents cmbAccount As System.Windows.Forms.ComboBox
    Friend WithEvents rbtIncome As System.Windows.Forms.RadioButton
    Friend WithEvents rbtTransfer As System.Windows.Forms.RadioButton
    Friend WithEvents grbExpIncTr As System.Windows.Forms.GroupBox
    Friend WithEvents txbAllocated As System.Windows.Forms.TextBox
    Friend WithEvents lblAllocated As System.Windows.Forms.Label
    Friend WithEvents cmbIncomeCat As System.Windows.Forms.ComboBox
    Friend WithEvents lblIncomeCat As System.Windows.Forms.Label
    Friend WithEvents StandardMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmenuHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmenuCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmenuUndo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmenuCut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmenuPaste As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmenuSelAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tshelpmenuHelp As System.Windows.Forms.ToolStripMenuItem
End Class
