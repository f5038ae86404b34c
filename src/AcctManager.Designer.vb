<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AcctManager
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AcctManager))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.cbtSync = New System.Windows.Forms.Button
        Me.cbtImport = New System.Windows.Forms.Button
        Me.cbtHelp = New System.Windows.Forms.Button
        Me.cbtLedger = New System.Windows.Forms.Button
        Me.cbtDownCredit = New System.Windows.Forms.Button
        Me.cbtUpCredit = New System.Windows.Forms.Button
        Me.cbtDownChecking = New System.Windows.Forms.Button
        Me.cbtUpChecking = New System.Windows.Forms.Button
        Me.cbtOrder = New System.Windows.Forms.Button
        Me.cbtDeleteAcct = New System.Windows.Forms.Button
        Me.cbtChangeAcct = New System.Windows.Forms.Button
        Me.cbtNewAcct = New System.Windows.Forms.Button
        Me.lblSpecial = New System.Windows.Forms.Label
        Me.lblCredit = New System.Windows.Forms.Label
        Me.lblChecking = New System.Windows.Forms.Label
        Me.dgvChecking = New System.Windows.Forms.DataGridView
        Me.colChkAccount = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colChkBalance = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colChkSync = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgvCredit = New System.Windows.Forms.DataGridView
        Me.colCrdAccount = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colCrdBalance = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colCrdSync = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgvSpecial = New System.Windows.Forms.DataGridView
        Me.colSpcAccount = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colSpcBalance = New System.Windows.Forms.DataGridViewTextBoxColumn
        CType(Me.dgvChecking, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvCredit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvSpecial, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cbtSync
        '
        Me.cbtSync.BackColor = System.Drawing.Color.Gold
        Me.cbtSync.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtSync.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtSync.Location = New System.Drawing.Point(472, 337)
        Me.cbtSync.Name = "cbtSync"
        Me.cbtSync.Size = New System.Drawing.Size(112, 24)
        Me.cbtSync.TabIndex = 3
        Me.cbtSync.Text = "AutoSync"
        Me.cbtSync.Visible = False
        '
        'cbtImport
        '
        Me.cbtImport.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.cbtImport.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtImport.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtImport.Location = New System.Drawing.Point(472, 307)
        Me.cbtImport.Name = "cbtImport"
        Me.cbtImport.Size = New System.Drawing.Size(112, 24)
        Me.cbtImport.TabIndex = 2
        Me.cbtImport.Text = "Import"
        '
        'cbtHelp
        '
        Me.cbtHelp.BackColor = System.Drawing.Color.LightSkyBlue
        Me.cbtHelp.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtHelp.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtHelp.Location = New System.Drawing.Point(472, 416)
        Me.cbtHelp.Name = "cbtHelp"
        Me.cbtHelp.Size = New System.Drawing.Size(112, 24)
        Me.cbtHelp.TabIndex = 4
        Me.cbtHelp.Text = "Help"
        '
        'cbtLedger
        '
        Me.cbtLedger.BackColor = System.Drawing.Color.CornflowerBlue
        Me.cbtLedger.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtLedger.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtLedger.Location = New System.Drawing.Point(472, 229)
        Me.cbtLedger.Name = "cbtLedger"
        Me.cbtLedger.Size = New System.Drawing.Size(112, 24)
        Me.cbtLedger.TabIndex = 1
        Me.cbtLedger.Text = "View Ledger"
        '
        'cbtDownCredit
        '
        Me.cbtDownCredit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtDownCredit.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtDownCredit.Image = CType(resources.GetObject("cbtDownCredit.Image"), System.Drawing.Image)
        Me.cbtDownCredit.Location = New System.Drawing.Point(406, 262)
        Me.cbtDownCredit.Name = "cbtDownCredit"
        Me.cbtDownCredit.Size = New System.Drawing.Size(25, 30)
        Me.cbtDownCredit.TabIndex = 31
        Me.cbtDownCredit.TabStop = False
        '
        'cbtUpCredit
        '
        Me.cbtUpCredit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtUpCredit.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtUpCredit.Image = CType(resources.GetObject("cbtUpCredit.Image"), System.Drawing.Image)
        Me.cbtUpCredit.Location = New System.Drawing.Point(406, 226)
        Me.cbtUpCredit.Name = "cbtUpCredit"
        Me.cbtUpCredit.Size = New System.Drawing.Size(25, 30)
        Me.cbtUpCredit.TabIndex = 30
        Me.cbtUpCredit.TabStop = False
        '
        'cbtDownChecking
        '
        Me.cbtDownChecking.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtDownChecking.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtDownChecking.Image = CType(resources.GetObject("cbtDownChecking.Image"), System.Drawing.Image)
        Me.cbtDownChecking.Location = New System.Drawing.Point(406, 109)
        Me.cbtDownChecking.Name = "cbtDownChecking"
        Me.cbtDownChecking.Size = New System.Drawing.Size(25, 30)
        Me.cbtDownChecking.TabIndex = 29
        Me.cbtDownChecking.TabStop = False
        '
        'cbtUpChecking
        '
        Me.cbtUpChecking.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtUpChecking.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtUpChecking.Image = CType(resources.GetObject("cbtUpChecking.Image"), System.Drawing.Image)
        Me.cbtUpChecking.Location = New System.Drawing.Point(406, 73)
        Me.cbtUpChecking.Name = "cbtUpChecking"
        Me.cbtUpChecking.Size = New System.Drawing.Size(25, 30)
        Me.cbtUpChecking.TabIndex = 28
        Me.cbtUpChecking.TabStop = False
        '
        'cbtOrder
        '
        Me.cbtOrder.BackColor = System.Drawing.SystemColors.ControlDark
        Me.cbtOrder.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtOrder.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtOrder.Location = New System.Drawing.Point(472, 138)
        Me.cbtOrder.Name = "cbtOrder"
        Me.cbtOrder.Size = New System.Drawing.Size(112, 24)
        Me.cbtOrder.TabIndex = 8
        Me.cbtOrder.Text = "Save Order"
        '
        'cbtDeleteAcct
        '
        Me.cbtDeleteAcct.BackColor = System.Drawing.Color.Salmon
        Me.cbtDeleteAcct.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtDeleteAcct.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtDeleteAcct.Location = New System.Drawing.Point(472, 108)
        Me.cbtDeleteAcct.Name = "cbtDeleteAcct"
        Me.cbtDeleteAcct.Size = New System.Drawing.Size(112, 24)
        Me.cbtDeleteAcct.TabIndex = 7
        Me.cbtDeleteAcct.Text = "Delete Account"
        '
        'cbtChangeAcct
        '
        Me.cbtChangeAcct.BackColor = System.Drawing.Color.NavajoWhite
        Me.cbtChangeAcct.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtChangeAcct.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtChangeAcct.Location = New System.Drawing.Point(472, 78)
        Me.cbtChangeAcct.Name = "cbtChangeAcct"
        Me.cbtChangeAcct.Size = New System.Drawing.Size(112, 24)
        Me.cbtChangeAcct.TabIndex = 6
        Me.cbtChangeAcct.Text = "Edit Account"
        '
        'cbtNewAcct
        '
        Me.cbtNewAcct.BackColor = System.Drawing.Color.LemonChiffon
        Me.cbtNewAcct.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtNewAcct.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtNewAcct.Location = New System.Drawing.Point(472, 48)
        Me.cbtNewAcct.Name = "cbtNewAcct"
        Me.cbtNewAcct.Size = New System.Drawing.Size(112, 24)
        Me.cbtNewAcct.TabIndex = 5
        Me.cbtNewAcct.Text = "New Account"
        '
        'lblSpecial
        '
        Me.lblSpecial.AutoSize = True
        Me.lblSpecial.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSpecial.Location = New System.Drawing.Point(20, 331)
        Me.lblSpecial.Name = "lblSpecial"
        Me.lblSpecial.Size = New System.Drawing.Size(147, 19)
        Me.lblSpecial.TabIndex = 23
        Me.lblSpecial.Text = "Special Accounts:"
        '
        'lblCredit
        '
        Me.lblCredit.AutoSize = True
        Me.lblCredit.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCredit.Location = New System.Drawing.Point(20, 177)
        Me.lblCredit.Name = "lblCredit"
        Me.lblCredit.Size = New System.Drawing.Size(137, 19)
        Me.lblCredit.TabIndex = 22
        Me.lblCredit.Text = "Credit Accounts:"
        '
        'lblChecking
        '
        Me.lblChecking.AutoSize = True
        Me.lblChecking.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblChecking.Location = New System.Drawing.Point(20, 24)
        Me.lblChecking.Name = "lblChecking"
        Me.lblChecking.Size = New System.Drawing.Size(164, 19)
        Me.lblChecking.TabIndex = 21
        Me.lblChecking.Text = "Checking Accounts:"
        '
        'dgvChecking
        '
        Me.dgvChecking.AllowUserToAddRows = False
        Me.dgvChecking.AllowUserToDeleteRows = False
        Me.dgvChecking.AllowUserToResizeRows = False
        Me.dgvChecking.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgvChecking.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvChecking.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvChecking.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvChecking.ColumnHeadersVisible = False
        Me.dgvChecking.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colChkAccount, Me.colChkBalance, Me.colChkSync})
        Me.dgvChecking.Location = New System.Drawing.Point(24, 46)
        Me.dgvChecking.MultiSelect = False
        Me.dgvChecking.Name = "dgvChecking"
        Me.dgvChecking.ReadOnly = True
        Me.dgvChecking.RowHeadersVisible = False
        Me.dgvChecking.RowTemplate.Height = 19
        Me.dgvChecking.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvChecking.Size = New System.Drawing.Size(376, 119)
        Me.dgvChecking.TabIndex = 10
        '
        'colChkAccount
        '
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.Padding = New System.Windows.Forms.Padding(8, 0, 5, 0)
        Me.colChkAccount.DefaultCellStyle = DataGridViewCellStyle2
        Me.colChkAccount.HeaderText = "Account Name"
        Me.colChkAccount.Name = "colChkAccount"
        Me.colChkAccount.ReadOnly = True
        Me.colChkAccount.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colChkAccount.Width = 213
        '
        'colChkBalance
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.Blue
        DataGridViewCellStyle3.Format = "C2"
        DataGridViewCellStyle3.NullValue = Nothing
        Me.colChkBalance.DefaultCellStyle = DataGridViewCellStyle3
        Me.colChkBalance.HeaderText = "Balance"
        Me.colChkBalance.Name = "colChkBalance"
        Me.colChkBalance.ReadOnly = True
        Me.colChkBalance.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colChkBalance.Width = 90
        '
        'colChkSync
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Segoe Print", 6.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.LimeGreen
        DataGridViewCellStyle5.Padding = New System.Windows.Forms.Padding(2, 0, 0, 0)
        Me.colChkSync.DefaultCellStyle = DataGridViewCellStyle5
        Me.colChkSync.HeaderText = ""
        Me.colChkSync.Name = "colChkSync"
        Me.colChkSync.ReadOnly = True
        Me.colChkSync.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colChkSync.Width = 53
        '
        'dgvCredit
        '
        Me.dgvCredit.AllowUserToAddRows = False
        Me.dgvCredit.AllowUserToDeleteRows = False
        Me.dgvCredit.AllowUserToResizeRows = False
        Me.dgvCredit.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgvCredit.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvCredit.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.dgvCredit.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCredit.ColumnHeadersVisible = False
        Me.dgvCredit.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colCrdAccount, Me.colCrdBalance, Me.colCrdSync})
        Me.dgvCredit.Location = New System.Drawing.Point(24, 199)
        Me.dgvCredit.MultiSelect = False
        Me.dgvCredit.Name = "dgvCredit"
        Me.dgvCredit.ReadOnly = True
        Me.dgvCredit.RowHeadersVisible = False
        Me.dgvCredit.RowTemplate.Height = 19
        Me.dgvCredit.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvCredit.Size = New System.Drawing.Size(376, 119)
        Me.dgvCredit.TabIndex = 11
        '
        'colCrdAccount
        '
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.Padding = New System.Windows.Forms.Padding(8, 0, 5, 0)
        Me.colCrdAccount.DefaultCellStyle = DataGridViewCellStyle7
        Me.colCrdAccount.HeaderText = "Account Name"
        Me.colCrdAccount.Name = "colCrdAccount"
        Me.colCrdAccount.ReadOnly = True
        Me.colCrdAccount.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colCrdAccount.Width = 213
        '
        'colCrdBalance
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.ForeColor = System.Drawing.Color.Blue
        DataGridViewCellStyle9.Format = "C2"
        DataGridViewCellStyle9.NullValue = Nothing
        Me.colCrdBalance.DefaultCellStyle = DataGridViewCellStyle9
        Me.colCrdBalance.HeaderText = "Balance"
        Me.colCrdBalance.Name = "colCrdBalance"
        Me.colCrdBalance.ReadOnly = True
        Me.colCrdBalance.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colCrdBalance.Width = 90
        '
        'colCrdSync
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Segoe Print", 6.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.LimeGreen
        DataGridViewCellStyle4.Padding = New System.Windows.Forms.Padding(2, 0, 0, 0)
        Me.colCrdSync.DefaultCellStyle = DataGridViewCellStyle4
        Me.colCrdSync.HeaderText = ""
        Me.colCrdSync.Name = "colCrdSync"
        Me.colCrdSync.ReadOnly = True
        Me.colCrdSync.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colCrdSync.Width = 53
        '
        'dgvSpecial
        '
        Me.dgvSpecial.AllowUserToAddRows = False
        Me.dgvSpecial.AllowUserToDeleteRows = False
        Me.dgvSpecial.AllowUserToResizeRows = False
        Me.dgvSpecial.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgvSpecial.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSpecial.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.dgvSpecial.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSpecial.ColumnHeadersVisible = False
        Me.dgvSpecial.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colSpcAccount, Me.colSpcBalance})
        Me.dgvSpecial.Location = New System.Drawing.Point(24, 353)
        Me.dgvSpecial.MultiSelect = False
        Me.dgvSpecial.Name = "dgvSpecial"
        Me.dgvSpecial.ReadOnly = True
        Me.dgvSpecial.RowHeadersVisible = False
        Me.dgvSpecial.RowTemplate.Height = 19
        Me.dgvSpecial.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvSpecial.Size = New System.Drawing.Size(376, 106)
        Me.dgvSpecial.TabIndex = 13
        '
        'colSpcAccount
        '
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.Padding = New System.Windows.Forms.Padding(8, 0, 5, 0)
        Me.colSpcAccount.DefaultCellStyle = DataGridViewCellStyle10
        Me.colSpcAccount.HeaderText = "Account Name"
        Me.colSpcAccount.Name = "colSpcAccount"
        Me.colSpcAccount.ReadOnly = True
        Me.colSpcAccount.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colSpcAccount.Width = 213
        '
        'colSpcBalance
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.ForeColor = System.Drawing.Color.Blue
        DataGridViewCellStyle11.Format = "C2"
        DataGridViewCellStyle11.NullValue = Nothing
        Me.colSpcBalance.DefaultCellStyle = DataGridViewCellStyle11
        Me.colSpcBalance.HeaderText = "Balance"
        Me.colSpcBalance.Name = "colSpcBalance"
        Me.colSpcBalance.ReadOnly = True
        Me.colSpcBalance.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colSpcBalance.Width = 90
        '
        'AcctManager
        '
        Me.AcceptButton = Me.cbtLedger
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.AutoScroll = True
        Me.AutoScrollMargin = New System.Drawing.Size(20, 20)
        Me.ClientSize = New System.Drawing.Size(616, 487)
        Me.Controls.Add(Me.dgvSpecial)
        Me.Controls.Add(Me.dgvCredit)
        Me.Controls.Add(Me.dgvChecking)
        Me.Controls.Add(Me.cbtSync)
        Me.Controls.Add(Me.cbtImport)
        Me.Controls.Add(Me.cbtHelp)
        Me.Controls.Add(Me.cbtLedger)
        Me.Controls.Add(Me.cbtDownCredit)
        Me.Controls.Add(Me.cbtUpCredit)
        Me.Controls.Add(Me.cbtDownChecking)
        Me.Controls.Add(Me.cbtUpChecking)
        Me.Controls.Add(Me.cbtOrder)
        Me.Controls.Add(Me.cbtDeleteAcct)
        Me.Controls.Add(Me.cbtChangeAcct)
        Me.Controls.Add(Me.cbtNewAcct)
        Me.Controls.Add(Me.lblSpecial)
        Me.Controls.Add(Me.lblCredit)
        Me.Controls.Add(Me.lblChecking)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "AcctManager"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Account Manager"
        CType(Me.dgvChecking, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvCredit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvSpecial, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cbtSync As System.Windows.Forms.Button
    Friend WithEvents cbtImport As System.Windows.Forms.Button
    Friend WithEvents cbtHelp As System.Windows.Forms.Button
    Friend WithEvents cbtLedger As System.Windows.Forms.Button
    Friend WithEvents cbtDownCredit As System.Windows.Forms.Button
    Friend WithEvents cbtUpCredit As System.Windows.Forms.Button
    Friend WithEvents cbtDownChecking As System.Windows.Forms.Button
    Friend WithEvents cbtUpChecking As System.Windows.Forms.Button
    Friend WithEvents cbtOrder As System.Windows.Forms.Button
    Friend WithEvents cbtDeleteAcct As System.Windows.Forms.Button
    Friend WithEvents cbtChangeAcct As System.Windows.Forms.Button
    Friend WithEvents cbtNewAcct As System.Windows.Forms.Button
    Friend WithEvents lblSpecial As System.Windows.Forms.Label
    Friend WithEvents lblCredit As System.Windows.Forms.Label
    Friend WithEvents lblChecking As System.Windows.Forms.Label
    Friend WithEvents dgvChecking As System.Windows.Forms.DataGridView
    Friend WithEvents dgvCredit As System.Windows.Forms.DataGridView
    Friend WithEvents dgvSpecial As System.Windows.Forms.DataGridView
    Friend WithEvents colChkAccount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colChkBalance As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colChkSync As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCrdAccount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCrdBalance As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCrdSync As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSpcAccount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSpcBalance As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
