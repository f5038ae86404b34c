<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UploadTransTemplate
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
        Dim dataGridViewCellStyle85 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle86 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle87 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle88 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle89 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle90 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UploadTransTemplate))
        Me.cbtCancel = New System.Windows.Forms.Button()
        Me.cbtUpload = New System.Windows.Forms.Button()
        Me.dgvTemplate = New System.Windows.Forms.DataGridView()
        Me.colNum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSkip = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colType = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.colDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTracking = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDescription = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAmount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colVerification = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colCategory = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.colToAccount = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.colReimburse = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAllocation = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colIncome = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.cbtVerify = New System.Windows.Forms.Button()
        Me.prbUplProgress = New System.Windows.Forms.ProgressBar()
        CType(Me.dgvTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cbtCancel
        '
        Me.cbtCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cbtCancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cbtCancel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtCancel.Location = New System.Drawing.Point(465, 464)
        Me.cbtCancel.Name = "cbtCancel"
        Me.cbtCancel.Size = New System.Drawing.Size(75, 24)
        Me.cbtCancel.TabIndex = 6
        Me.cbtCancel.Text = "Cancel"
        '
        'cbtUpload
        '
        Me.cbtUpload.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cbtUpload.BackColor = System.Drawing.Color.LimeGreen
        Me.cbtUpload.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtUpload.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtUpload.Location = New System.Drawing.Point(369, 464)
        Me.cbtUpload.Name = "cbtUpload"
        Me.cbtUpload.Size = New System.Drawing.Size(75, 24)
        Me.cbtUpload.TabIndex = 5
        Me.cbtUpload.Text = "Import"
        Me.cbtUpload.UseVisualStyleBackColor = False
        '
        'dgvTemplate
        '
        Me.dgvTemplate.AllowUserToAddRows = False
        Me.dgvTemplate.AllowUserToDeleteRows = False
        Me.dgvTemplate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.dgvTemplate.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvTemplate.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colNum, Me.colSkip, Me.colType, Me.colDate, Me.colTracking, Me.colDescription, Me.colAmount, Me.colVerification, Me.colCategory, Me.colToAccount, Me.colReimburse, Me.colAllocation, Me.colIncome})
        Me.dgvTemplate.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvTemplate.Location = New System.Drawing.Point(12, 45)
        Me.dgvTemplate.Name = "dgvTemplate"
        Me.dgvTemplate.RowHeadersVisible = False
        Me.dgvTemplate.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvTemplate.Size = New System.Drawing.Size(933, 413)
        Me.dgvTemplate.TabIndex = 7
        '
        'colNum
        '
        dataGridViewCellStyle85.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        dataGridViewCellStyle85.BackColor = System.Drawing.Color.LightGray
        Me.colNum.DefaultCellStyle = dataGridViewCellStyle85
        Me.colNum.HeaderText = ""
        Me.colNum.Name = "colNum"
        Me.colNum.ReadOnly = True
        Me.colNum.ToolTipText = "Transaction number"
        Me.colNum.Width = 30
        '
        'colSkip
        '
        Me.colSkip.HeaderText = "Skip"
        Me.colSkip.Name = "colSkip"
        Me.colSkip.ToolTipText = "Selected transactions will not be uploaded"
        Me.colSkip.Width = 30
        '
        'colType
        '
        Me.colType.HeaderText = "Type"
        Me.colType.Items.AddRange(New Object() {"Expense", "Income", "TransferOut", "TransferIn"})
        Me.colType.Name = "colType"
        Me.colType.Width = 85
        '
        'colDate
        '
        DataGridViewCellStyle86.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle86.Format = "d"
        DataGridViewCellStyle86.NullValue = Nothing
        Me.colDate.DefaultCellStyle = DataGridViewCellStyle86
        Me.colDate.HeaderText = "Date"
        Me.colDate.Name = "colDate"
        Me.colDate.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colDate.Width = 75
        '
        'colTracking
        '
        DataGridViewCellStyle87.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colTracking.DefaultCellStyle = DataGridViewCellStyle87
        Me.colTracking.HeaderText = "Check#"
        Me.colTracking.Name = "colTracking"
        Me.colTracking.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colTracking.ToolTipText = "Check number or other tracking code"
        Me.colTracking.Width = 50
        '
        'colDescription
        '
        Me.colDescription.HeaderText = "Description"
        Me.colDescription.Name = "colDescription"
        Me.colDescription.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colDescription.Width = 200
        '
        'colAmount
        '
        DataGridViewCellStyle88.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle88.Format = "C2"
        DataGridViewCellStyle88.NullValue = Nothing
        Me.colAmount.DefaultCellStyle = DataGridViewCellStyle88
        Me.colAmount.HeaderText = "Amount"
        Me.colAmount.Name = "colAmount"
        Me.colAmount.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colAmount.ToolTipText = "Transaction Amount"
        Me.colAmount.Width = 75
        '
        'colVerification
        '
        Me.colVerification.HeaderText = "Ver"
        Me.colVerification.Name = "colVerification"
        Me.colVerification.ToolTipText = "Verification Indicator"
        Me.colVerification.Width = 30
        '
        'colCategory
        '
        Me.colCategory.HeaderText = "Category"
        Me.colCategory.Name = "colCategory"
        Me.colCategory.ToolTipText = "Expense Category"
        Me.colCategory.Width = 120
        '
        'colToAccount
        '
        Me.colToAccount.DropDownWidth = 300
        Me.colToAccount.HeaderText = "Transfer Account"
        Me.colToAccount.Name = "colToAccount"
        Me.colToAccount.ToolTipText = "Only valid for Transfers"
        Me.colToAccount.Width = 120
        '
        'colReimburse
        '
        DataGridViewCellStyle89.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle89.Format = "C2"
        DataGridViewCellStyle89.NullValue = Nothing
        Me.colReimburse.DefaultCellStyle = DataGridViewCellStyle89
        Me.colReimburse.HeaderText = "Loan Reimbursement"
        Me.colReimburse.Name = "colReimburse"
        Me.colReimburse.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colReimburse.ToolTipText = "Only valid for Income"
        Me.colReimburse.Width = 75
        '
        'colAllocation
        '
        DataGridViewCellStyle90.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle90.Format = "C2"
        DataGridViewCellStyle90.NullValue = Nothing
        Me.colAllocation.DefaultCellStyle = DataGridViewCellStyle90
        Me.colAllocation.HeaderText = "Income Allocation"
        Me.colAllocation.Name = "colAllocation"
        Me.colAllocation.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colAllocation.ToolTipText = "Only valid for Income"
        Me.colAllocation.Width = 75
        '
        'colIncome
        '
        Me.colIncome.HeaderText = "Income"
        Me.colIncome.Name = "colIncome"
        Me.colIncome.ToolTipText = "Category for Income Allocation"
        Me.colIncome.Width = 120
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Arial", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(70, 9)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(245, 19)
        Me.lblTitle.TabIndex = 8
        Me.lblTitle.Text = "New transactions for account..."
        '
        'cbtVerify
        '
        Me.cbtVerify.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cbtVerify.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtVerify.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtVerify.Location = New System.Drawing.Point(576, 464)
        Me.cbtVerify.Name = "cbtVerify"
        Me.cbtVerify.Size = New System.Drawing.Size(204, 24)
        Me.cbtVerify.TabIndex = 9
        Me.cbtVerify.Text = "Select/Deselect Verifications"
        Me.cbtVerify.UseVisualStyleBackColor = True
        '
        'prbUplProgress
        '
        Me.prbUplProgress.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.prbUplProgress.Location = New System.Drawing.Point(12, 464)
        Me.prbUplProgress.Name = "prbUplProgress"
        Me.prbUplProgress.Size = New System.Drawing.Size(291, 23)
        Me.prbUplProgress.TabIndex = 10
        '
        'UploadTransTemplate
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(957, 499)
        Me.Controls.Add(Me.prbUplProgress)
        Me.Controls.Add(Me.cbtVerify)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.dgvTemplate)
        Me.Controls.Add(Me.cbtCancel)
        Me.Controls.Add(Me.cbtUpload)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "UploadTransTemplate"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Import Transactions"
        CType(Me.dgvTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cbtCancel As System.Windows.Forms.Button
    Friend WithEvents cbtUpload As System.Windows.Forms.Button
    Friend WithEvents dgvTemplate As System.Windows.Forms.DataGridView
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents cbtVerify As System.Windows.Forms.Button
    Friend WithEvents prbUplProgress As System.Windows.Forms.ProgressBar
    Friend WithEvents colNum As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSkip As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colType As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents colDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTracking As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDescription As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAmount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colVerification As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colCategory As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents colToAccount As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents colReimburse As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAllocation As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colIncome As System.Windows.Forms.DataGridViewComboBoxColumn
End Class
