<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InitAllocate
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso Not components Is Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents txbFunds As System.Windows.Forms.TextBox
    Friend WithEvents lblFunds As System.Windows.Forms.Label
    Friend WithEvents txbAllocated As System.Windows.Forms.TextBox
    Friend WithEvents lblAllocated As System.Windows.Forms.Label
    Friend WithEvents txbUnallocated As System.Windows.Forms.TextBox
    Friend WithEvents lblUnallocated As System.Windows.Forms.Label
    Friend WithEvents lblMinus1 As System.Windows.Forms.Label
    Friend WithEvents lblEqual1 As System.Windows.Forms.Label
    Friend WithEvents lblEqual2 As System.Windows.Forms.Label
    Friend WithEvents lblMinus2 As System.Windows.Forms.Label
    Friend WithEvents txbUnbudgeted As System.Windows.Forms.TextBox
    Friend WithEvents lblUnbudgeted As System.Windows.Forms.Label
    Friend WithEvents txbBudgeted As System.Windows.Forms.TextBox
    Friend WithEvents lblBudgeted As System.Windows.Forms.Label
    Friend WithEvents txbAllocated2 As System.Windows.Forms.TextBox
    Friend WithEvents lblAllocated2 As System.Windows.Forms.Label
    Friend WithEvents pnlCatParent As System.Windows.Forms.Panel
    Friend WithEvents pnlCategories As System.Windows.Forms.Panel
    Friend WithEvents pnlHeader As System.Windows.Forms.Panel
    Friend WithEvents lblHdrAlloc As System.Windows.Forms.Label
    Friend WithEvents lblHdrCategory As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblTitle = New System.Windows.Forms.Label
        Me.pnlCatParent = New System.Windows.Forms.Panel
        Me.pnlHeader = New System.Windows.Forms.Panel
        Me.lblHdrAlloc = New System.Windows.Forms.Label
        Me.lblHdrCategory = New System.Windows.Forms.Label
        Me.pnlCategories = New System.Windows.Forms.Panel
        Me.txbFunds = New System.Windows.Forms.TextBox
        Me.lblFunds = New System.Windows.Forms.Label
        Me.txbAllocated = New System.Windows.Forms.TextBox
        Me.lblAllocated = New System.Windows.Forms.Label
        Me.txbUnallocated = New System.Windows.Forms.TextBox
        Me.lblUnallocated = New System.Windows.Forms.Label
        Me.lblMinus1 = New System.Windows.Forms.Label
        Me.lblEqual1 = New System.Windows.Forms.Label
        Me.lblEqual2 = New System.Windows.Forms.Label
        Me.lblMinus2 = New System.Windows.Forms.Label
        Me.txbUnbudgeted = New System.Windows.Forms.TextBox
        Me.lblUnbudgeted = New System.Windows.Forms.Label
        Me.txbBudgeted = New System.Windows.Forms.TextBox
        Me.lblBudgeted = New System.Windows.Forms.Label
        Me.txbAllocated2 = New System.Windows.Forms.TextBox
        Me.lblAllocated2 = New System.Windows.Forms.Label
        Me.pnlCatParent.SuspendLayout()
        Me.pnlHeader.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.Font = New System.Drawing.Font("Arial", 15.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(99, 9)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(317, 24)
        Me.lblTitle.TabIndex = 35
        Me.lblTitle.Text = "Fund Allocation (optional)"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'pnlCatParent
        '
        Me.pnlCatParent.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlCatParent.Controls.Add(Me.pnlHeader)
        Me.pnlCatParent.Controls.Add(Me.pnlCategories)
        Me.pnlCatParent.Location = New System.Drawing.Point(8, 40)
        Me.pnlCatParent.Name = "pnlCatParent"
        Me.pnlCatParent.Size = New System.Drawing.Size(488, 336)
        Me.pnlCatParent.TabIndex = 36
        '
        'pnlHeader
        '
        Me.pnlHeader.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlHeader.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.pnlHeader.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlHeader.Controls.Add(Me.lblHdrAlloc)
        Me.pnlHeader.Controls.Add(Me.lblHdrCategory)
        Me.pnlHeader.Location = New System.Drawing.Point(0, 0)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(488, 24)
        Me.pnlHeader.TabIndex = 32
        '
        'lblHdrAlloc
        '
        Me.lblHdrAlloc.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHdrAlloc.Location = New System.Drawing.Point(352, 0)
        Me.lblHdrAlloc.Name = "lblHdrAlloc"
        Me.lblHdrAlloc.Size = New System.Drawing.Size(98, 20)
        Me.lblHdrAlloc.TabIndex = 1
        Me.lblHdrAlloc.Text = "Allocation"
        Me.lblHdrAlloc.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'lblHdrCategory
        '
        Me.lblHdrCategory.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHdrCategory.Location = New System.Drawing.Point(64, 0)
        Me.lblHdrCategory.Name = "lblHdrCategory"
        Me.lblHdrCategory.Size = New System.Drawing.Size(180, 20)
        Me.lblHdrCategory.TabIndex = 0
        Me.lblHdrCategory.Text = "Category"
        Me.lblHdrCategory.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'pnlCategories
        '
        Me.pnlCategories.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlCategories.AutoScroll = True
        Me.pnlCategories.AutoScrollMargin = New System.Drawing.Size(0, 10)
        Me.pnlCategories.Location = New System.Drawing.Point(0, 24)
        Me.pnlCategories.Name = "pnlCategories"
        Me.pnlCategories.Size = New System.Drawing.Size(485, 312)
        Me.pnlCategories.TabIndex = 33
        '
        'txbFunds
        '
        Me.txbFunds.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.txbFunds.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txbFunds.Location = New System.Drawing.Point(16, 408)
        Me.txbFunds.Name = "txbFunds"
        Me.txbFunds.ReadOnly = True
        Me.txbFunds.Size = New System.Drawing.Size(136, 21)
        Me.txbFunds.TabIndex = 38
        Me.txbFunds.TabStop = False
        Me.txbFunds.Text = "$0.00"
        Me.txbFunds.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblFunds
        '
        Me.lblFunds.AutoSize = True
        Me.lblFunds.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFunds.Location = New System.Drawing.Point(16, 390)
        Me.lblFunds.Name = "lblFunds"
        Me.lblFunds.Size = New System.Drawing.Size(122, 15)
        Me.lblFunds.TabIndex = 37
        Me.lblFunds.Text = "Total Available Funds"
        Me.lblFunds.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'txbAllocated
        '
        Me.txbAllocated.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txbAllocated.Location = New System.Drawing.Point(176, 408)
        Me.txbAllocated.Name = "txbAllocated"
        Me.txbAllocated.ReadOnly = True
        Me.txbAllocated.Size = New System.Drawing.Size(136, 21)
        Me.txbAllocated.TabIndex = 40
        Me.txbAllocated.TabStop = False
        Me.txbAllocated.Text = "$0.00"
        Me.txbAllocated.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblAllocated
        '
        Me.lblAllocated.AutoSize = True
        Me.lblAllocated.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAllocated.Location = New System.Drawing.Point(176, 390)
        Me.lblAllocated.Name = "lblAllocated"
        Me.lblAllocated.Size = New System.Drawing.Size(123, 15)
        Me.lblAllocated.TabIndex = 39
        Me.lblAllocated.Text = "Total Allocated Funds"
        Me.lblAllocated.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'txbUnallocated
        '
        Me.txbUnallocated.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txbUnallocated.Location = New System.Drawing.Point(360, 408)
        Me.txbUnallocated.Name = "txbUnallocated"
        Me.txbUnallocated.ReadOnly = True
        Me.txbUnallocated.Size = New System.Drawing.Size(136, 21)
        Me.txbUnallocated.TabIndex = 42
        Me.txbUnallocated.TabStop = False
        Me.txbUnallocated.Text = "$0.00"
        Me.txbUnallocated.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblUnallocated
        '
        Me.lblUnallocated.AutoSize = True
        Me.lblUnallocated.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUnallocated.Location = New System.Drawing.Point(360, 390)
        Me.lblUnallocated.Name = "lblUnallocated"
        Me.lblUnallocated.Size = New System.Drawing.Size(73, 15)
        Me.lblUnallocated.TabIndex = 41
        Me.lblUnallocated.Text = "Unallocated"
        Me.lblUnallocated.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'lblMinus1
        '
        Me.lblMinus1.Font = New System.Drawing.Font("Arial", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMinus1.Location = New System.Drawing.Point(152, 404)
        Me.lblMinus1.Name = "lblMinus1"
        Me.lblMinus1.Size = New System.Drawing.Size(24, 24)
        Me.lblMinus1.TabIndex = 43
        Me.lblMinus1.Text = "-"
        Me.lblMinus1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblEqual1
        '
        Me.lblEqual1.Font = New System.Drawing.Font("Arial", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEqual1.Location = New System.Drawing.Point(328, 405)
        Me.lblEqual1.Name = "lblEqual1"
        Me.lblEqual1.Size = New System.Drawing.Size(24, 24)
        Me.lblEqual1.TabIndex = 44
        Me.lblEqual1.Text = "="
        Me.lblEqual1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblEqual2
        '
        Me.lblEqual2.Font = New System.Drawing.Font("Arial", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEqual2.Location = New System.Drawing.Point(328, 445)
        Me.lblEqual2.Name = "lblEqual2"
        Me.lblEqual2.Size = New System.Drawing.Size(24, 24)
        Me.lblEqual2.TabIndex = 52
        Me.lblEqual2.Text = "="
        Me.lblEqual2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblMinus2
        '
        Me.lblMinus2.Font = New System.Drawing.Font("Arial", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMinus2.Location = New System.Drawing.Point(152, 444)
        Me.lblMinus2.Name = "lblMinus2"
        Me.lblMinus2.Size = New System.Drawing.Size(24, 24)
        Me.lblMinus2.TabIndex = 51
        Me.lblMinus2.Text = "-"
        Me.lblMinus2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txbUnbudgeted
        '
        Me.txbUnbudgeted.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txbUnbudgeted.Location = New System.Drawing.Point(360, 448)
        Me.txbUnbudgeted.Name = "txbUnbudgeted"
        Me.txbUnbudgeted.ReadOnly = True
        Me.txbUnbudgeted.Size = New System.Drawing.Size(136, 21)
        Me.txbUnbudgeted.TabIndex = 50
        Me.txbUnbudgeted.TabStop = False
        Me.txbUnbudgeted.Text = "$0.00"
        Me.txbUnbudgeted.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblUnbudgeted
        '
        Me.lblUnbudgeted.AutoSize = True
        Me.lblUnbudgeted.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUnbudgeted.Location = New System.Drawing.Point(360, 430)
        Me.lblUnbudgeted.Name = "lblUnbudgeted"
        Me.lblUnbudgeted.Size = New System.Drawing.Size(75, 15)
        Me.lblUnbudgeted.TabIndex = 49
        Me.lblUnbudgeted.Text = "Unbudgeted"
        Me.lblUnbudgeted.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'txbBudgeted
        '
        Me.txbBudgeted.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txbBudgeted.Location = New System.Drawing.Point(176, 448)
        Me.txbBudgeted.Name = "txbBudgeted"
        Me.txbBudgeted.ReadOnly = True
        Me.txbBudgeted.Size = New System.Drawing.Size(136, 21)
        Me.txbBudgeted.TabIndex = 48
        Me.txbBudgeted.TabStop = False
        Me.txbBudgeted.Text = "$0.00"
        Me.txbBudgeted.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblBudgeted
        '
        Me.lblBudgeted.AutoSize = True
        Me.lblBudgeted.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBudgeted.Location = New System.Drawing.Point(176, 430)
        Me.lblBudgeted.Name = "lblBudgeted"
        Me.lblBudgeted.Size = New System.Drawing.Size(127, 15)
        Me.lblBudgeted.TabIndex = 47
        Me.lblBudgeted.Text = "Total Budgeted Funds"
        Me.lblBudgeted.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'txbAllocated2
        '
        Me.txbAllocated2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txbAllocated2.Location = New System.Drawing.Point(16, 448)
        Me.txbAllocated2.Name = "txbAllocated2"
        Me.txbAllocated2.ReadOnly = True
        Me.txbAllocated2.Size = New System.Drawing.Size(136, 21)
        Me.txbAllocated2.TabIndex = 46
        Me.txbAllocated2.TabStop = False
        Me.txbAllocated2.Text = "$0.00"
        Me.txbAllocated2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblAllocated2
        '
        Me.lblAllocated2.AutoSize = True
        Me.lblAllocated2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAllocated2.Location = New System.Drawing.Point(16, 430)
        Me.lblAllocated2.Name = "lblAllocated2"
        Me.lblAllocated2.Size = New System.Drawing.Size(123, 15)
        Me.lblAllocated2.TabIndex = 45
        Me.lblAllocated2.Text = "Total Allocated Funds"
        Me.lblAllocated2.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'InitAllocate
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(520, 488)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblEqual2)
        Me.Controls.Add(Me.lblMinus2)
        Me.Controls.Add(Me.txbUnbudgeted)
        Me.Controls.Add(Me.txbBudgeted)
        Me.Controls.Add(Me.txbAllocated2)
        Me.Controls.Add(Me.txbUnallocated)
        Me.Controls.Add(Me.txbAllocated)
        Me.Controls.Add(Me.txbFunds)
        Me.Controls.Add(Me.lblUnbudgeted)
        Me.Controls.Add(Me.lblBudgeted)
        Me.Controls.Add(Me.lblAllocated2)
        Me.Controls.Add(Me.lblEqual1)
        Me.Controls.Add(Me.lblMinus1)
        Me.Controls.Add(Me.lblUnallocated)
        Me.Controls.Add(Me.lblAllocated)
        Me.Controls.Add(Me.lblFunds)
        Me.Controls.Add(Me.pnlCatParent)
        Me.Controls.Add(Me.lblTitle)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Location = New System.Drawing.Point(15, 13)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(520, 488)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(520, 488)
        Me.Name = "InitAllocate"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Fund Allocation"
        Me.pnlCatParent.ResumeLayout(False)
        Me.pnlHeader.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
