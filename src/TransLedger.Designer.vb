<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TransLedger
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents dgvLedger As System.Windows.Forms.DataGridView
    Friend WithEvents tsToolstrip As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbSpacer1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbChange As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSpacer2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbRefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSpacer3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents TrID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TrDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TrDescr As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TrAmt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TrAcct As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Trtrckng As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TrVrf As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TrCat As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TrType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TrDel As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblCriteria As System.Windows.Forms.Label
    Friend WithEvents tsbSpacer4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSearch As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbCopy As System.Windows.Forms.ToolStripButton

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TransLedger))
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.dgvLedger = New System.Windows.Forms.DataGridView()
        Me.TrID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TrDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TrDescr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TrAmt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TrAcct = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Trtrckng = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TrVrf = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TrCat = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TrType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TrDel = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tsToolstrip = New System.Windows.Forms.ToolStrip()
        Me.tsbSpacer1 = New System.Windows.Forms.ToolStripButton()
        Me.tsbChange = New System.Windows.Forms.ToolStripButton()
        Me.tsbSpacer2 = New System.Windows.Forms.ToolStripButton()
        Me.tsbRefresh = New System.Windows.Forms.ToolStripButton()
        Me.tsbSpacer3 = New System.Windows.Forms.ToolStripButton()
        Me.tsbCopy = New System.Windows.Forms.ToolStripButton()
        Me.tsbSpacer4 = New System.Windows.Forms.ToolStripButton()
        Me.tsbSearch = New System.Windows.Forms.ToolStripButton()
        Me.lblCriteria = New System.Windows.Forms.Label()
        CType(Me.dgvLedger, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tsToolstrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.Font = New System.Drawing.Font("Arial", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(21, 40)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(190, 24)
        Me.lblTitle.TabIndex = 7
        Me.lblTitle.Text = "Transaction List"
        '
        'dgvLedger
        '
        Me.dgvLedger.AllowUserToAddRows = False
        Me.dgvLedger.AllowUserToDeleteRows = False
        Me.dgvLedger.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvLedger.BackgroundColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvLedger.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle14
        Me.dgvLedger.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.TrID, Me.TrDate, Me.TrDescr, Me.TrAmt, Me.TrAcct, Me.Trtrckng, Me.TrVrf, Me.TrCat, Me.TrType, Me.TrDel})
        Me.dgvLedger.Location = New System.Drawing.Point(12, 67)
        Me.dgvLedger.Name = "dgvLedger"
        Me.dgvLedger.ReadOnly = True
        Me.dgvLedger.RowHeadersVisible = False
        Me.dgvLedger.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvLedger.Size = New System.Drawing.Size(704, 471)
        Me.dgvLedger.TabIndex = 8
        '
        'TrID
        '
        Me.TrID.HeaderText = "Trans#"
        Me.TrID.Name = "TrID"
        Me.TrID.ReadOnly = True
        Me.TrID.ToolTipText = "transaction number"
        Me.TrID.Width = 50
        '
        'TrDate
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle15.Format = "d"
        DataGridViewCellStyle15.NullValue = Nothing
        Me.TrDate.DefaultCellStyle = DataGridViewCellStyle15
        Me.TrDate.HeaderText = "Date"
        Me.TrDate.Name = "TrDate"
        Me.TrDate.ReadOnly = True
        Me.TrDate.Width = 75
        '
        'TrDescr
        '
        Me.TrDescr.HeaderText = "Description"
        Me.TrDescr.Name = "TrDescr"
        Me.TrDescr.ReadOnly = True
        Me.TrDescr.Width = 200
        '
        'TrAmt
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle16.Format = "C2"
        DataGridViewCellStyle16.NullValue = Nothing
        Me.TrAmt.DefaultCellStyle = DataGridViewCellStyle16
        Me.TrAmt.HeaderText = "Amount"
        Me.TrAmt.Name = "TrAmt"
        Me.TrAmt.ReadOnly = True
        Me.TrAmt.Width = 75
        '
        'TrAcct
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.TrAcct.DefaultCellStyle = DataGridViewCellStyle17
        Me.TrAcct.HeaderText = "Account"
        Me.TrAcct.Name = "TrAcct"
        Me.TrAcct.ReadOnly = True
        Me.TrAcct.Width = 120
        '
        'Trtrckng
        '
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle18.NullValue = Nothing
        Me.Trtrckng.DefaultCellStyle = DataGridViewCellStyle18
        Me.Trtrckng.HeaderText = "Check#"
        Me.Trtrckng.Name = "Trtrckng"
        Me.Trtrckng.ReadOnly = True
        Me.Trtrckng.ToolTipText = "Check number or other tracking code"
        Me.Trtrckng.Width = 50
        '
        'TrVrf
        '
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle19.NullValue = Nothing
        Me.TrVrf.DefaultCellStyle = DataGridViewCellStyle19
        Me.TrVrf.HeaderText = "Ver"
        Me.TrVrf.Name = "TrVrf"
        Me.TrVrf.ReadOnly = True
        Me.TrVrf.ToolTipText = "Verification indicator"
        Me.TrVrf.Width = 30
        '
        'TrCat
        '
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.TrCat.DefaultCellStyle = DataGridViewCellStyle20
        Me.TrCat.HeaderText = "Category"
        Me.TrCat.Name = "TrCat"
        Me.TrCat.ReadOnly = True
        Me.TrCat.ToolTipText = "Expense category"
        Me.TrCat.Width = 120
        '
        'TrType
        '
        Me.TrType.HeaderText = "Type"
        Me.TrType.Name = "TrType"
        Me.TrType.ReadOnly = True
        Me.TrType.ToolTipText = "Transaction type"
        Me.TrType.Width = 75
        '
        'TrDel
        '
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.TrDel.DefaultCellStyle = DataGridViewCellStyle21
        Me.TrDel.HeaderText = "Del"
        Me.TrDel.Name = "TrDel"
        Me.TrDel.ReadOnly = True
        Me.TrDel.ToolTipText = "Deleted transaction"
        Me.TrDel.Width = 30
        '
        'tsToolstrip
        '
        Me.tsToolstrip.BackColor = System.Drawing.SystemColors.Control
        Me.tsToolstrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbSpacer1, Me.tsbChange, Me.tsbSpacer2, Me.tsbRefresh, Me.tsbSpacer3, Me.tsbCopy, Me.tsbSpacer4, Me.tsbSearch})
        Me.tsToolstrip.Location = New System.Drawing.Point(0, 0)
        Me.tsToolstrip.Name = "tsToolstrip"
        Me.tsToolstrip.Size = New System.Drawing.Size(728, 25)
        Me.tsToolstrip.TabIndex = 53
        '
        'tsbSpacer1
        '
        Me.tsbSpacer1.AutoSize = False
        Me.tsbSpacer1.AutoToolTip = False
        Me.tsbSpacer1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.tsbSpacer1.Enabled = False
        Me.tsbSpacer1.Image = CType(resources.GetObject("tsbSpacer1.Image"), System.Drawing.Image)
        Me.tsbSpacer1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSpacer1.Name = "tsbSpacer1"
        Me.tsbSpacer1.Size = New System.Drawing.Size(3, 22)
        '
        'tsbChange
        '
        Me.tsbChange.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.tsbChange.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.tsbChange.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbChange.Image = CType(resources.GetObject("tsbChange.Image"), System.Drawing.Image)
        Me.tsbChange.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbChange.Name = "tsbChange"
        Me.tsbChange.Size = New System.Drawing.Size(23, 22)
        Me.tsbChange.Text = "Change Trans"
        Me.tsbChange.ToolTipText = "Opens Change Transaction dialog"
        '
        'tsbSpacer2
        '
        Me.tsbSpacer2.AutoSize = False
        Me.tsbSpacer2.AutoToolTip = False
        Me.tsbSpacer2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.tsbSpacer2.Enabled = False
        Me.tsbSpacer2.Image = CType(resources.GetObject("tsbSpacer2.Image"), System.Drawing.Image)
        Me.tsbSpacer2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSpacer2.Name = "tsbSpacer2"
        Me.tsbSpacer2.Size = New System.Drawing.Size(12, 22)
        '
        'tsbRefresh
        '
        Me.tsbRefresh.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.tsbRefresh.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.tsbRefresh.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbRefresh.Image = CType(resources.GetObject("tsbRefresh.Image"), System.Drawing.Image)
        Me.tsbRefresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbRefresh.Name = "tsbRefresh"
        Me.tsbRefresh.Size = New System.Drawing.Size(23, 22)
        Me.tsbRefresh.Text = "Refresh"
        Me.tsbRefresh.ToolTipText = "Refreshes ledger with new entries or changes"
        '
        'tsbSpacer3
        '
        Me.tsbSpacer3.AutoSize = False
        Me.tsbSpacer3.AutoToolTip = False
        Me.tsbSpacer3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.tsbSpacer3.Enabled = False
        Me.tsbSpacer3.Image = CType(resources.GetObject("tsbSpacer3.Image"), System.Drawing.Image)
        Me.tsbSpacer3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSpacer3.Name = "tsbSpacer3"
        Me.tsbSpacer3.Size = New System.Drawing.Size(12, 22)
        '
        'tsbCopy
        '
        Me.tsbCopy.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.tsbCopy.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.tsbCopy.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbCopy.Image = CType(resources.GetObject("tsbCopy.Image"), System.Drawing.Image)
        Me.tsbCopy.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCopy.Name = "tsbCopy"
        Me.tsbCopy.Size = New System.Drawing.Size(23, 22)
        Me.tsbCopy.Text = "Copy Ledger"
        Me.tsbCopy.ToolTipText = "Copy ledger to clipboard for use in another program like Excel or Notepad"
        '
        'tsbSpacer4
        '
        Me.tsbSpacer4.AutoSize = False
        Me.tsbSpacer4.AutoToolTip = False
        Me.tsbSpacer4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.tsbSpacer4.Enabled = False
        Me.tsbSpacer4.Image = CType(resources.GetObject("tsbSpacer4.Image"), System.Drawing.Image)
        Me.tsbSpacer4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSpacer4.Name = "tsbSpacer4"
        Me.tsbSpacer4.Size = New System.Drawing.Size(150, 22)
        '
        'tsbSearch
        '
        Me.tsbSearch.BackColor = System.Drawing.Color.CornflowerBlue
        Me.tsbSearch.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbSearch.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.tsbSearch.Image = CType(resources.GetObject("tsbSearch.Image"), System.Drawing.Image)
        Me.tsbSearch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSearch.Name = "tsbSearch"
        Me.tsbSearch.Size = New System.Drawing.Size(83, 22)
        Me.tsbSearch.Text = "Search Again"
        Me.tsbSearch.ToolTipText = "Define new search criteria"
        '
        'lblCriteria
        '
        Me.lblCriteria.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCriteria.AutoEllipsis = True
        Me.lblCriteria.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCriteria.Location = New System.Drawing.Point(217, 45)
        Me.lblCriteria.Name = "lblCriteria"
        Me.lblCriteria.Size = New System.Drawing.Size(499, 19)
        Me.lblCriteria.TabIndex = 54
        Me.lblCriteria.Text = "Search criteria - ..."
        '
        'TransLedger
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(728, 550)
        Me.Controls.Add(Me.lblCriteria)
        Me.Controls.Add(Me.tsToolstrip)
        Me.Controls.Add(Me.dgvLedger)
        Me.Controls.Add(Me.lblTitle)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "TransLedger"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Transaction Ledger"
        CType(Me.dgvLedger, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tsToolstrip.ResumeLayout(False)
        Me.tsToolstrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
