<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CategoryLedger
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
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CategoryLedger))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.lblTitle = New System.Windows.Forms.Label
        Me.Balance = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.tsToolstrip = New System.Windows.Forms.ToolStrip
        Me.tsbChange = New System.Windows.Forms.ToolStripButton
        Me.tsbRefresh = New System.Windows.Forms.ToolStripButton
        Me.tsbCopy = New System.Windows.Forms.ToolStripButton
        Me.tsbHide = New System.Windows.Forms.ToolStripButton
        Me.BAlloc = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TrAccount = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgvLedger = New System.Windows.Forms.DataGridView
        Me.TrID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TrDate = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TrDesc = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TrExp = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.lblExtraInfo = New System.Windows.Forms.Label
        Me.tsToolstrip.SuspendLayout()
        CType(Me.dgvLedger, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTitle.AutoEllipsis = True
        Me.lblTitle.Font = New System.Drawing.Font("Arial", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(51, 36)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(661, 24)
        Me.lblTitle.TabIndex = 53
        Me.lblTitle.Text = "Budget Category Ledger:  "
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Balance
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "C2"
        DataGridViewCellStyle5.NullValue = Nothing
        Me.Balance.DefaultCellStyle = DataGridViewCellStyle5
        Me.Balance.HeaderText = "Balance"
        Me.Balance.Name = "Balance"
        Me.Balance.ReadOnly = True
        Me.Balance.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Balance.Width = 94
        '
        'tsToolstrip
        '
        Me.tsToolstrip.BackColor = System.Drawing.SystemColors.Control
        Me.tsToolstrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbChange, Me.tsbRefresh, Me.tsbCopy, Me.tsbHide})
        Me.tsToolstrip.Location = New System.Drawing.Point(0, 0)
        Me.tsToolstrip.Name = "tsToolstrip"
        Me.tsToolstrip.Size = New System.Drawing.Size(771, 25)
        Me.tsToolstrip.TabIndex = 55
        '
        'tsbChange
        '
        Me.tsbChange.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.tsbChange.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.tsbChange.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbChange.Image = CType(resources.GetObject("tsbChange.Image"), System.Drawing.Image)
        Me.tsbChange.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbChange.Margin = New System.Windows.Forms.Padding(3, 1, 9, 2)
        Me.tsbChange.Name = "tsbChange"
        Me.tsbChange.Size = New System.Drawing.Size(23, 22)
        Me.tsbChange.Text = "Change Trans"
        Me.tsbChange.ToolTipText = "Opens Change Transaction dialog"
        '
        'tsbRefresh
        '
        Me.tsbRefresh.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.tsbRefresh.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.tsbRefresh.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbRefresh.Image = CType(resources.GetObject("tsbRefresh.Image"), System.Drawing.Image)
        Me.tsbRefresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbRefresh.Margin = New System.Windows.Forms.Padding(3, 1, 9, 2)
        Me.tsbRefresh.Name = "tsbRefresh"
        Me.tsbRefresh.Size = New System.Drawing.Size(23, 22)
        Me.tsbRefresh.Text = "Refresh"
        Me.tsbRefresh.ToolTipText = "Refreshes ledger with new entries or changes"
        '
        'tsbCopy
        '
        Me.tsbCopy.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.tsbCopy.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.tsbCopy.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbCopy.Image = CType(resources.GetObject("tsbCopy.Image"), System.Drawing.Image)
        Me.tsbCopy.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCopy.Margin = New System.Windows.Forms.Padding(3, 1, 9, 2)
        Me.tsbCopy.Name = "tsbCopy"
        Me.tsbCopy.Size = New System.Drawing.Size(23, 22)
        Me.tsbCopy.Text = "Copy Ledger"
        Me.tsbCopy.ToolTipText = "Copy ledger to clipboard for use in another program like Excel or Notepad"
        '
        'tsbHide
        '
        Me.tsbHide.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.tsbHide.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.tsbHide.CheckOnClick = True
        Me.tsbHide.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbHide.Image = CType(resources.GetObject("tsbHide.Image"), System.Drawing.Image)
        Me.tsbHide.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbHide.Margin = New System.Windows.Forms.Padding(3, 1, 9, 2)
        Me.tsbHide.Name = "tsbHide"
        Me.tsbHide.Size = New System.Drawing.Size(23, 22)
        Me.tsbHide.Text = "Hide Allocations"
        Me.tsbHide.ToolTipText = "Hides allocations so you can focus on expenses"
        '
        'BAlloc
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle1.Format = "C2"
        DataGridViewCellStyle1.NullValue = Nothing
        Me.BAlloc.DefaultCellStyle = DataGridViewCellStyle1
        Me.BAlloc.HeaderText = "Budget Entry"
        Me.BAlloc.Name = "BAlloc"
        Me.BAlloc.ReadOnly = True
        Me.BAlloc.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.BAlloc.ToolTipText = "Allocation to budget category"
        Me.BAlloc.Width = 94
        '
        'TrAccount
        '
        Me.TrAccount.HeaderText = "Account"
        Me.TrAccount.Name = "TrAccount"
        Me.TrAccount.ReadOnly = True
        Me.TrAccount.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.TrAccount.Width = 94
        '
        'dgvLedger
        '
        Me.dgvLedger.AllowUserToAddRows = False
        Me.dgvLedger.AllowUserToDeleteRows = False
        Me.dgvLedger.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvLedger.BackgroundColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvLedger.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvLedger.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvLedger.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.TrID, Me.TrDate, Me.TrDesc, Me.TrExp, Me.TrAccount, Me.BAlloc, Me.Balance})
        Me.dgvLedger.Location = New System.Drawing.Point(10, 63)
        Me.dgvLedger.Name = "dgvLedger"
        Me.dgvLedger.ReadOnly = True
        Me.dgvLedger.RowHeadersVisible = False
        Me.dgvLedger.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvLedger.Size = New System.Drawing.Size(747, 419)
        Me.dgvLedger.TabIndex = 54
        '
        'TrID
        '
        Me.TrID.HeaderText = "Trans #"
        Me.TrID.Name = "TrID"
        Me.TrID.ReadOnly = True
        Me.TrID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.TrID.ToolTipText = "transaction number"
        Me.TrID.Width = 56
        '
        'TrDate
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.Format = "d"
        DataGridViewCellStyle3.NullValue = Nothing
        Me.TrDate.DefaultCellStyle = DataGridViewCellStyle3
        Me.TrDate.HeaderText = "Date"
        Me.TrDate.Name = "TrDate"
        Me.TrDate.ReadOnly = True
        Me.TrDate.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.TrDate.Width = 80
        '
        'TrDesc
        '
        Me.TrDesc.HeaderText = "Description"
        Me.TrDesc.Name = "TrDesc"
        Me.TrDesc.ReadOnly = True
        Me.TrDesc.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.TrDesc.Width = 210
        '
        'TrExp
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Format = "C2"
        DataGridViewCellStyle4.NullValue = Nothing
        Me.TrExp.DefaultCellStyle = DataGridViewCellStyle4
        Me.TrExp.HeaderText = "Expense"
        Me.TrExp.Name = "TrExp"
        Me.TrExp.ReadOnly = True
        Me.TrExp.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.TrExp.Width = 94
        '
        'lblExtraInfo
        '
        Me.lblExtraInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblExtraInfo.AutoEllipsis = True
        Me.lblExtraInfo.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExtraInfo.Location = New System.Drawing.Point(51, 61)
        Me.lblExtraInfo.Name = "lblExtraInfo"
        Me.lblExtraInfo.Size = New System.Drawing.Size(661, 45)
        Me.lblExtraInfo.TabIndex = 56
        Me.lblExtraInfo.Text = "Extra info"
        Me.lblExtraInfo.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblExtraInfo.Visible = False
        '
        'CategoryLedger
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.ClientSize = New System.Drawing.Size(771, 494)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.tsToolstrip)
        Me.Controls.Add(Me.dgvLedger)
        Me.Controls.Add(Me.lblExtraInfo)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "CategoryLedger"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Category Ledger"
        Me.tsToolstrip.ResumeLayout(False)
        Me.tsToolstrip.PerformLayout()
        CType(Me.dgvLedger, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents Balance As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tsToolstrip As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbChange As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbRefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbCopy As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbHide As System.Windows.Forms.ToolStripButton
    Friend WithEvents BAlloc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TrAccount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvLedger As System.Windows.Forms.DataGridView
    Friend WithEvents TrID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TrDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TrDesc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TrExp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblExtraInfo As System.Windows.Forms.Label
End Class
