Imports System.Windows.Forms
Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReconTBB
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
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ReconTBB))
        Me.lblExplanation = New System.Windows.Forms.Label
        Me.dgvRTBB = New System.Windows.Forms.DataGridView
        Me.colIncome = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colPerAllotment = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colPeriodicity = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colTBBudg = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colPeriodDescr = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colPeriodEnd = New System.Windows.Forms.DataGridViewTextBoxColumn
        CType(Me.dgvRTBB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblExplanation
        '
        Me.lblExplanation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblExplanation.AutoEllipsis = True
        Me.lblExplanation.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExplanation.Location = New System.Drawing.Point(37, 19)
        Me.lblExplanation.Name = "lblExplanation"
        Me.lblExplanation.Size = New System.Drawing.Size(634, 40)
        Me.lblExplanation.TabIndex = 9
        Me.lblExplanation.Text = "To Be Budgeted Income represents funds that have been received and which will be " & _
            "allocated to the Budget but have not yet been allocated."
        '
        'dgvRTBB
        '
        Me.dgvRTBB.AllowUserToAddRows = False
        Me.dgvRTBB.AllowUserToDeleteRows = False
        Me.dgvRTBB.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvRTBB.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvRTBB.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvRTBB.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colIncome, Me.colPerAllotment, Me.colPeriodicity, Me.colTBBudg, Me.colPeriodDescr, Me.colPeriodEnd})
        Me.dgvRTBB.Location = New System.Drawing.Point(24, 64)
        Me.dgvRTBB.Name = "dgvRTBB"
        Me.dgvRTBB.ReadOnly = True
        Me.dgvRTBB.RowHeadersVisible = False
        Me.dgvRTBB.Size = New System.Drawing.Size(664, 288)
        Me.dgvRTBB.TabIndex = 12
        '
        'colIncome
        '
        Me.colIncome.HeaderText = "Income"
        Me.colIncome.Name = "colIncome"
        Me.colIncome.ReadOnly = True
        Me.colIncome.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colIncome.Width = 175
        '
        'colPerAllotment
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.Format = "C2"
        DataGridViewCellStyle2.NullValue = Nothing
        Me.colPerAllotment.DefaultCellStyle = DataGridViewCellStyle2
        Me.colPerAllotment.HeaderText = "Per. Allotment"
        Me.colPerAllotment.Name = "colPerAllotment"
        Me.colPerAllotment.ReadOnly = True
        Me.colPerAllotment.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colPerAllotment.ToolTipText = "periodical allotment"
        Me.colPerAllotment.Width = 90
        '
        'colPeriodicity
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.NullValue = Nothing
        Me.colPeriodicity.DefaultCellStyle = DataGridViewCellStyle3
        Me.colPeriodicity.HeaderText = "Periodicity"
        Me.colPeriodicity.Name = "colPeriodicity"
        Me.colPeriodicity.ReadOnly = True
        Me.colPeriodicity.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colPeriodicity.Width = 75
        '
        'colTBBudg
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.PowderBlue
        DataGridViewCellStyle4.Format = "C2"
        DataGridViewCellStyle4.NullValue = Nothing
        Me.colTBBudg.DefaultCellStyle = DataGridViewCellStyle4
        Me.colTBBudg.HeaderText = "To Be Budgeted"
        Me.colTBBudg.Name = "colTBBudg"
        Me.colTBBudg.ReadOnly = True
        Me.colTBBudg.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colTBBudg.Width = 90
        '
        'colPeriodDescr
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colPeriodDescr.DefaultCellStyle = DataGridViewCellStyle5
        Me.colPeriodDescr.HeaderText = "Open Period"
        Me.colPeriodDescr.Name = "colPeriodDescr"
        Me.colPeriodDescr.ReadOnly = True
        Me.colPeriodDescr.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colPeriodDescr.ToolTipText = "Hover over field for explanation"
        Me.colPeriodDescr.Width = 102
        '
        'colPeriodEnd
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.Format = "d"
        DataGridViewCellStyle6.NullValue = Nothing
        Me.colPeriodEnd.DefaultCellStyle = DataGridViewCellStyle6
        Me.colPeriodEnd.HeaderText = "End of Period"
        Me.colPeriodEnd.Name = "colPeriodEnd"
        Me.colPeriodEnd.ReadOnly = True
        Me.colPeriodEnd.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colPeriodEnd.Width = 102
        '
        'ReconTBB
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.AutoScroll = True
        Me.AutoScrollMargin = New System.Drawing.Size(15, 15)
        Me.ClientSize = New System.Drawing.Size(712, 374)
        Me.Controls.Add(Me.dgvRTBB)
        Me.Controls.Add(Me.lblExplanation)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "ReconTBB"
        Me.ShowInTaskbar = False
        Me.Text = "To Be Budgeted Income Details"
        CType(Me.dgvRTBB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblExplanation As System.Windows.Forms.Label
    Friend WithEvents dgvRTBB As System.Windows.Forms.DataGridView
    Friend WithEvents colIncome As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPerAllotment As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPeriodicity As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTBBudg As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPeriodDescr As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPeriodEnd As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
