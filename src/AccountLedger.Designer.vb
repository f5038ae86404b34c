<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AccountLedger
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AccountLedger))
        Me.lblTitle = New System.Windows.Forms.Label
        Me.dgvLedger = New System.Windows.Forms.DataGridView
        Me.colTrNum = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colDate = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colCheckNum = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colDescription = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colSubtractions = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colAdditions = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colVerified = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.colBalance = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colStatement = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colVerTracking = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.tsToolstrip = New System.Windows.Forms.ToolStrip
        Me.tsbChange = New System.Windows.Forms.ToolStripButton
        Me.tsbRefresh = New System.Windows.Forms.ToolStripButton
        Me.tsbSave = New System.Windows.Forms.ToolStripButton
        Me.tsbCopy = New System.Windows.Forms.ToolStripButton
        Me.tsbHelp = New System.Windows.Forms.ToolStripButton
        CType(Me.dgvLedger, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tsToolstrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTitle.AutoEllipsis = True
        Me.lblTitle.Font = New System.Drawing.Font("Arial", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(25, 32)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(815, 24)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "Account Ledger:  "
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'dgvLedger
        '
        Me.dgvLedger.AllowUserToAddRows = False
        Me.dgvLedger.AllowUserToDeleteRows = False
        Me.dgvLedger.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvLedger.BackgroundColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvLedger.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvLedger.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvLedger.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colTrNum, Me.colDate, Me.colCheckNum, Me.colDescription, Me.colSubtractions, Me.colAdditions, Me.colVerified, Me.colBalance, Me.colStatement, Me.colVerTracking})
        Me.dgvLedger.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvLedger.Location = New System.Drawing.Point(10, 59)
        Me.dgvLedger.Name = "dgvLedger"
        Me.dgvLedger.RowHeadersVisible = False
        Me.dgvLedger.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvLedger.Size = New System.Drawing.Size(847, 367)
        Me.dgvLedger.TabIndex = 1
        '
        'colTrNum
        '
        Me.colTrNum.HeaderText = "Trans#"
        Me.colTrNum.Name = "colTrNum"
        Me.colTrNum.ReadOnly = True
        Me.colTrNum.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colTrNum.ToolTipText = "transaction number"
        Me.colTrNum.Width = 56
        '
        'colDate
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.Format = "d"
        DataGridViewCellStyle6.NullValue = Nothing
        Me.colDate.DefaultCellStyle = DataGridViewCellStyle6
        Me.colDate.HeaderText = "Date"
        Me.colDate.Name = "colDate"
        Me.colDate.ReadOnly = True
        Me.colDate.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colDate.Width = 80
        '
        'colCheckNum
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colCheckNum.DefaultCellStyle = DataGridViewCellStyle7
        Me.colCheckNum.HeaderText = "Check#"
        Me.colCheckNum.Name = "colCheckNum"
        Me.colCheckNum.ReadOnly = True
        Me.colCheckNum.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colCheckNum.ToolTipText = "check number or other tracking code"
        Me.colCheckNum.Width = 52
        '
        'colDescription
        '
        Me.colDescription.HeaderText = "Description"
        Me.colDescription.Name = "colDescription"
        Me.colDescription.ReadOnly = True
        Me.colDescription.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colDescription.Width = 210
        '
        'colSubtractions
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "C2"
        DataGridViewCellStyle8.NullValue = Nothing
        Me.colSubtractions.DefaultCellStyle = DataGridViewCellStyle8
        Me.colSubtractions.HeaderText = "Subtractions (withdrawals)"
        Me.colSubtractions.Name = "colSubtractions"
        Me.colSubtractions.ReadOnly = True
        Me.colSubtractions.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colSubtractions.Width = 94
        '
        'colAdditions
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle1.Format = "C2"
        DataGridViewCellStyle1.NullValue = Nothing
        Me.colAdditions.DefaultCellStyle = DataGridViewCellStyle1
        Me.colAdditions.HeaderText = "Additions (deposits)"
        Me.colAdditions.Name = "colAdditions"
        Me.colAdditions.ReadOnly = True
        Me.colAdditions.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colAdditions.Width = 94
        '
        'colVerified
        '
        Me.colVerified.HeaderText = ""
        Me.colVerified.Name = "colVerified"
        Me.colVerified.ToolTipText = "verification indicator (click 'V' or Space bar to change values)"
        Me.colVerified.Width = 28
        '
        'colBalance
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.Format = "C2"
        DataGridViewCellStyle2.NullValue = Nothing
        Me.colBalance.DefaultCellStyle = DataGridViewCellStyle2
        Me.colBalance.HeaderText = "Actual Balance"
        Me.colBalance.Name = "colBalance"
        Me.colBalance.ReadOnly = True
        Me.colBalance.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colBalance.ToolTipText = "Balance reflected in application"
        Me.colBalance.Width = 94
        '
        'colStatement
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Format = "C2"
        DataGridViewCellStyle3.NullValue = Nothing
        Me.colStatement.DefaultCellStyle = DataGridViewCellStyle3
        Me.colStatement.HeaderText = "Statement Balance"
        Me.colStatement.Name = "colStatement"
        Me.colStatement.ReadOnly = True
        Me.colStatement.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colStatement.ToolTipText = "Balance per verified bank statements"
        Me.colStatement.Width = 94
        '
        'colVerTracking
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colVerTracking.DefaultCellStyle = DataGridViewCellStyle4
        Me.colVerTracking.HeaderText = ""
        Me.colVerTracking.Name = "colVerTracking"
        Me.colVerTracking.ReadOnly = True
        Me.colVerTracking.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colVerTracking.ToolTipText = "running verification tracking"
        Me.colVerTracking.Width = 18
        '
        'tsToolstrip
        '
        Me.tsToolstrip.BackColor = System.Drawing.SystemColors.Control
        Me.tsToolstrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbChange, Me.tsbRefresh, Me.tsbSave, Me.tsbCopy, Me.tsbHelp})
        Me.tsToolstrip.Location = New System.Drawing.Point(0, 0)
        Me.tsToolstrip.Name = "tsToolstrip"
        Me.tsToolstrip.Size = New System.Drawing.Size(869, 25)
        Me.tsToolstrip.TabIndex = 51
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
        'tsbSave
        '
        Me.tsbSave.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.tsbSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.tsbSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSave.Image = CType(resources.GetObject("tsbSave.Image"), System.Drawing.Image)
        Me.tsbSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSave.Margin = New System.Windows.Forms.Padding(3, 1, 9, 2)
        Me.tsbSave.Name = "tsbSave"
        Me.tsbSave.Size = New System.Drawing.Size(23, 22)
        Me.tsbSave.Text = "Save Verifications"
        Me.tsbSave.ToolTipText = "Save changes to verified status (checkmarks)"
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
        'tsbHelp
        '
        Me.tsbHelp.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.tsbHelp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbHelp.Image = CType(resources.GetObject("tsbHelp.Image"), System.Drawing.Image)
        Me.tsbHelp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbHelp.Margin = New System.Windows.Forms.Padding(3, 1, 9, 2)
        Me.tsbHelp.Name = "tsbHelp"
        Me.tsbHelp.Size = New System.Drawing.Size(23, 22)
        Me.tsbHelp.ToolTipText = "Help documentation"
        '
        'AccountLedger
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.ClientSize = New System.Drawing.Size(869, 438)
        Me.Controls.Add(Me.tsToolstrip)
        Me.Controls.Add(Me.dgvLedger)
        Me.Controls.Add(Me.lblTitle)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "AccountLedger"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Account Ledger"
        CType(Me.dgvLedger, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tsToolstrip.ResumeLayout(False)
        Me.tsToolstrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents tsToolstrip As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbChange As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbRefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbCopy As System.Windows.Forms.ToolStripButton
    Friend WithEvents colTrNum As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCheckNum As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDescription As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSubtractions As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAdditions As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colVerified As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colBalance As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colStatement As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colVerTracking As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tsbHelp As System.Windows.Forms.ToolStripButton
    Friend WithEvents dgvLedger As System.Windows.Forms.DataGridView
End Class
