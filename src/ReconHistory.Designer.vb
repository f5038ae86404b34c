Partial Class ReconHistory
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents dgrRHistory As System.Windows.Forms.DataGrid
    Friend WithEvents dgrRHistoryTblStyle As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents colDate As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents colChecking As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents colCash As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents colReceivables As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents colCredit As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents colCurrentAssets As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents colBdgAvailable As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents colTBBudgeted As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents colEarlyInc As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents colFree As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents colNewUnbudgetedInc As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents colFAChange As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents colNewUnbudgetedExp As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents colMissed As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents colLastTrans As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents tsToolstrip As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbSpacer1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbCopy As System.Windows.Forms.ToolStripButton
    Friend WithEvents colBdgUndistributedInc As System.Windows.Forms.DataGridTextBoxColumn
    ' NOTE: The following procedure is required by the Windows Form Designer
    ' It can be modified using the Windows Form Designer.
    ' Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ReconHistory))
        Me.lblTitle = New System.Windows.Forms.Label
        Me.dgrRHistory = New System.Windows.Forms.DataGrid
        Me.dgrRHistoryTblStyle = New System.Windows.Forms.DataGridTableStyle
        Me.colDate = New System.Windows.Forms.DataGridTextBoxColumn
        Me.colLastTrans = New System.Windows.Forms.DataGridTextBoxColumn
        Me.colChecking = New System.Windows.Forms.DataGridTextBoxColumn
        Me.colCash = New System.Windows.Forms.DataGridTextBoxColumn
        Me.colReceivables = New System.Windows.Forms.DataGridTextBoxColumn
        Me.colCredit = New System.Windows.Forms.DataGridTextBoxColumn
        Me.colCurrentAssets = New System.Windows.Forms.DataGridTextBoxColumn
        Me.colBdgAvailable = New System.Windows.Forms.DataGridTextBoxColumn
        Me.colBdgUndistributedInc = New System.Windows.Forms.DataGridTextBoxColumn
        Me.colTBBudgeted = New System.Windows.Forms.DataGridTextBoxColumn
        Me.colEarlyInc = New System.Windows.Forms.DataGridTextBoxColumn
        Me.colFree = New System.Windows.Forms.DataGridTextBoxColumn
        Me.colFAChange = New System.Windows.Forms.DataGridTextBoxColumn
        Me.colMissed = New System.Windows.Forms.DataGridTextBoxColumn
        Me.colNewUnbudgetedExp = New System.Windows.Forms.DataGridTextBoxColumn
        Me.colNewUnbudgetedInc = New System.Windows.Forms.DataGridTextBoxColumn
        Me.tsToolstrip = New System.Windows.Forms.ToolStrip
        Me.tsbSpacer1 = New System.Windows.Forms.ToolStripButton
        Me.tsbCopy = New System.Windows.Forms.ToolStripButton
        CType(Me.dgrRHistory, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tsToolstrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.Anchor = ((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right)
        Me.lblTitle.AutoEllipsis = True
        Me.lblTitle.Font = New System.Drawing.Font("Arial", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(25, 36)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(677, 24)
        Me.lblTitle.TabIndex = 3
        Me.lblTitle.Text = "History of Reconciliations"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'dgrRHistory
        '
        Me.dgrRHistory.Anchor = (((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right)
        Me.dgrRHistory.CaptionVisible = False
        Me.dgrRHistory.DataMember = ""
        Me.dgrRHistory.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dgrRHistory.Location = New System.Drawing.Point(8, 68)
        Me.dgrRHistory.Name = "dgrRHistory"
        Me.dgrRHistory.ReadOnly = True
        Me.dgrRHistory.Size = New System.Drawing.Size(712, 395)
        Me.dgrRHistory.TabIndex = 2
        Me.dgrRHistory.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.dgrRHistoryTblStyle})
        '
        'dgrRHistoryTblStyle
        '
        Me.dgrRHistoryTblStyle.AllowSorting = False
        Me.dgrRHistoryTblStyle.DataGrid = Me.dgrRHistory
        Me.dgrRHistoryTblStyle.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.colDate, Me.colLastTrans, Me.colChecking, Me.colCash, Me.colReceivables, Me.colCredit, Me.colCurrentAssets, Me.colBdgAvailable, Me.colBdgUndistributedInc, Me.colTBBudgeted, Me.colEarlyInc, Me.colFree, Me.colFAChange, Me.colMissed, Me.colNewUnbudgetedExp, Me.colNewUnbudgetedInc})
        Me.dgrRHistoryTblStyle.HeaderFont = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgrRHistoryTblStyle.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dgrRHistoryTblStyle.ReadOnly = True
        Me.dgrRHistoryTblStyle.RowHeadersVisible = False
        '
        'colDate
        '
        Me.colDate.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.colDate.Format = "M/d/yyyy"
        Me.colDate.FormatInfo = Nothing
        Me.colDate.HeaderText = "Date"
        Me.colDate.Width = 70
        '
        'colLastTrans
        '
        Me.colLastTrans.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.colLastTrans.Format = ""
        Me.colLastTrans.FormatInfo = Nothing
        Me.colLastTrans.HeaderText = "Last Trans #"
        Me.colLastTrans.Width = 70
        '
        'colChecking
        '
        Me.colChecking.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.colChecking.Format = "#,##0.00;(#,##0.00)"
        Me.colChecking.FormatInfo = Nothing
        Me.colChecking.HeaderText = "Checking'"
        Me.colChecking.Width = 80
        '
        'colCash
        '
        Me.colCash.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.colCash.Format = "#,##0.00;(#,##0.00)"
        Me.colCash.FormatInfo = Nothing
        Me.colCash.HeaderText = "Cash'"
        Me.colCash.Width = 80
        '
        'colReceivables
        '
        Me.colReceivables.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.colReceivables.Format = "#,##0.00;(#,##0.00)"
        Me.colReceivables.FormatInfo = Nothing
        Me.colReceivables.HeaderText = "Receivables'"
        Me.colReceivables.Width = 80
        '
        'colCredit
        '
        Me.colCredit.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.colCredit.Format = "#,##0.00;(#,##0.00)"
        Me.colCredit.FormatInfo = Nothing
        Me.colCredit.HeaderText = "Credit'"
        Me.colCredit.Width = 80
        '
        'colCurrentAssets
        '
        Me.colCurrentAssets.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.colCurrentAssets.Format = "#,##0.00;(#,##0.00)"
        Me.colCurrentAssets.FormatInfo = Nothing
        Me.colCurrentAssets.HeaderText = "Curr. Assets'"
        Me.colCurrentAssets.Width = 80
        '
        'colBdgAvailable
        '
        Me.colBdgAvailable.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.colBdgAvailable.Format = "#,##0.00;(#,##0.00)"
        Me.colBdgAvailable.FormatInfo = Nothing
        Me.colBdgAvailable.HeaderText = "Bdg. Available'"
        Me.colBdgAvailable.Width = 80
        '
        'colBdgUndistributedInc
        '
        Me.colBdgUndistributedInc.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.colBdgUndistributedInc.Format = "#,##0.00;(#,##0.00)"
        Me.colBdgUndistributedInc.FormatInfo = Nothing
        Me.colBdgUndistributedInc.HeaderText = "Bdg Undistrib'"
        Me.colBdgUndistributedInc.Width = 80
        '
        'colTBBudgeted
        '
        Me.colTBBudgeted.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.colTBBudgeted.Format = "#,##0.00;(#,##0.00)"
        Me.colTBBudgeted.FormatInfo = Nothing
        Me.colTBBudgeted.HeaderText = "TB Bdg Inc'"
        Me.colTBBudgeted.Width = 80
        '
        'colEarlyInc
        '
        Me.colEarlyInc.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.colEarlyInc.Format = "#,##0.00;(#,##0.00)"
        Me.colEarlyInc.FormatInfo = Nothing
        Me.colEarlyInc.HeaderText = "Early Income'"
        Me.colEarlyInc.Width = 80
        '
        'colFree
        '
        Me.colFree.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.colFree.Format = "#,##0.00;(#,##0.00)"
        Me.colFree.FormatInfo = Nothing
        Me.colFree.HeaderText = "Free Assets'"
        Me.colFree.Width = 80
        '
        'colFAChange
        '
        Me.colFAChange.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.colFAChange.Format = "#,##0.00;(#,##0.00)"
        Me.colFAChange.FormatInfo = Nothing
        Me.colFAChange.HeaderText = "FA Change'"
        Me.colFAChange.Width = 80
        '
        'colMissed
        '
        Me.colMissed.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.colMissed.Format = "#,##0.00;(#,##0.00)"
        Me.colMissed.FormatInfo = Nothing
        Me.colMissed.HeaderText = "Missed Exp'"
        Me.colMissed.Width = 80
        '
        'colNewUnbudgetedExp
        '
        Me.colNewUnbudgetedExp.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.colNewUnbudgetedExp.Format = "#,##0.00;(#,##0.00)"
        Me.colNewUnbudgetedExp.FormatInfo = Nothing
        Me.colNewUnbudgetedExp.HeaderText = "Unbudg Exp'"
        Me.colNewUnbudgetedExp.Width = 80
        '
        'colNewUnbudgetedInc
        '
        Me.colNewUnbudgetedInc.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.colNewUnbudgetedInc.Format = "#,##0.00;(#,##0.00)"
        Me.colNewUnbudgetedInc.FormatInfo = Nothing
        Me.colNewUnbudgetedInc.HeaderText = "Unbudg Inc'"
        Me.colNewUnbudgetedInc.Width = 80
        '
        'tsToolstrip
        '
        Me.tsToolstrip.BackColor = System.Drawing.SystemColors.Control
        Me.tsToolstrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbSpacer1, Me.tsbCopy})
        Me.tsToolstrip.Location = New System.Drawing.Point(0, 0)
        Me.tsToolstrip.Name = "tsToolstrip"
        Me.tsToolstrip.Size = New System.Drawing.Size(728, 25)
        Me.tsToolstrip.TabIndex = 54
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
        Me.tsbCopy.ToolTipText = "Copy to clipboard for use in another program like Excel or Notepad"
        '
        'ReconHistory
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(728, 470)
        Me.Controls.Add(Me.tsToolstrip)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.dgrRHistory)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "ReconHistory"
        Me.ShowInTaskbar = False
        Me.Text = "Reconciliation History"
        CType(Me.dgrRHistory, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tsToolstrip.ResumeLayout(False)
        Me.tsToolstrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
