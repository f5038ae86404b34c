<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReconUnbInc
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ReconUnbInc))
        Me.lblNew = New System.Windows.Forms.Label
        Me.lblDNew = New System.Windows.Forms.Label
        Me.lblExplanation = New System.Windows.Forms.Label
        Me.dgvLedger = New System.Windows.Forms.DataGridView
        Me.TrID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TrDate = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TrDesc = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TrAmt = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TrAccount = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.cbtShowAll = New System.Windows.Forms.Button
        CType(Me.dgvLedger, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblNew
        '
        Me.lblNew.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNew.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNew.ForeColor = System.Drawing.Color.Blue
        Me.lblNew.Location = New System.Drawing.Point(258, 23)
        Me.lblNew.Name = "lblNew"
        Me.lblNew.Size = New System.Drawing.Size(107, 24)
        Me.lblNew.TabIndex = 21
        Me.lblNew.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDNew
        '
        Me.lblDNew.AutoSize = True
        Me.lblDNew.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDNew.ForeColor = System.Drawing.Color.Blue
        Me.lblDNew.Location = New System.Drawing.Point(41, 27)
        Me.lblDNew.Name = "lblDNew"
        Me.lblDNew.Size = New System.Drawing.Size(185, 16)
        Me.lblDNew.TabIndex = 20
        Me.lblDNew.Text = "New Unbudgeted Income:"
        Me.lblDNew.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'lblExplanation
        '
        Me.lblExplanation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblExplanation.AutoEllipsis = True
        Me.lblExplanation.Location = New System.Drawing.Point(41, 57)
        Me.lblExplanation.Name = "lblExplanation"
        Me.lblExplanation.Size = New System.Drawing.Size(573, 40)
        Me.lblExplanation.TabIndex = 22
        Me.lblExplanation.Text = "The table below shows income receipts posted since the last reconciliation."
        '
        'dgvLedger
        '
        Me.dgvLedger.AllowUserToAddRows = False
        Me.dgvLedger.AllowUserToDeleteRows = False
        Me.dgvLedger.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvLedger.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvLedger.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvLedger.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvLedger.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.TrID, Me.TrDate, Me.TrDesc, Me.TrAmt, Me.TrAccount})
        Me.dgvLedger.Location = New System.Drawing.Point(35, 96)
        Me.dgvLedger.Name = "dgvLedger"
        Me.dgvLedger.ReadOnly = True
        Me.dgvLedger.RowHeadersVisible = False
        Me.dgvLedger.Size = New System.Drawing.Size(570, 379)
        Me.dgvLedger.TabIndex = 23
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
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.Format = "d"
        DataGridViewCellStyle2.NullValue = Nothing
        Me.TrDate.DefaultCellStyle = DataGridViewCellStyle2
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
        Me.TrDesc.Width = 240
        '
        'TrAmt
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Format = "C2"
        DataGridViewCellStyle3.NullValue = Nothing
        Me.TrAmt.DefaultCellStyle = DataGridViewCellStyle3
        Me.TrAmt.HeaderText = "Amount"
        Me.TrAmt.Name = "TrAmt"
        Me.TrAmt.ReadOnly = True
        Me.TrAmt.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.TrAmt.Width = 94
        '
        'TrAccount
        '
        Me.TrAccount.HeaderText = "Account"
        Me.TrAccount.Name = "TrAccount"
        Me.TrAccount.ReadOnly = True
        Me.TrAccount.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.TrAccount.Width = 80
        '
        'cbtShowAll
        '
        Me.cbtShowAll.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbtShowAll.AutoEllipsis = True
        Me.cbtShowAll.BackColor = System.Drawing.Color.DarkGray
        Me.cbtShowAll.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtShowAll.Location = New System.Drawing.Point(158, 484)
        Me.cbtShowAll.Name = "cbtShowAll"
        Me.cbtShowAll.Size = New System.Drawing.Size(306, 23)
        Me.cbtShowAll.TabIndex = 24
        Me.cbtShowAll.Text = "Show all Income Receipts and Allotments"
        Me.cbtShowAll.UseVisualStyleBackColor = False
        '
        'ReconUnbInc
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.ClientSize = New System.Drawing.Size(643, 519)
        Me.Controls.Add(Me.cbtShowAll)
        Me.Controls.Add(Me.dgvLedger)
        Me.Controls.Add(Me.lblExplanation)
        Me.Controls.Add(Me.lblNew)
        Me.Controls.Add(Me.lblDNew)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "ReconUnbInc"
        Me.ShowInTaskbar = False
        Me.Text = "New Unbudgeted Income"
        CType(Me.dgvLedger, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblNew As System.Windows.Forms.Label
    Friend WithEvents lblDNew As System.Windows.Forms.Label
    Friend WithEvents lblExplanation As System.Windows.Forms.Label
    Friend WithEvents dgvLedger As System.Windows.Forms.DataGridView
    Friend WithEvents TrID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TrDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TrDesc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TrAmt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TrAccount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cbtShowAll As System.Windows.Forms.Button
End Class
