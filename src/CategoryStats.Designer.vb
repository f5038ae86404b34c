Partial Class CategoryStats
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

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
    Friend WithEvents lblCat As System.Windows.Forms.Label
    Friend WithEvents lblCatInfo As System.Windows.Forms.Label
    Friend WithEvents lblSDate As System.Windows.Forms.Label
    Friend WithEvents lblSDateInfo As System.Windows.Forms.Label
    Friend WithEvents lblTotExp As System.Windows.Forms.Label
    Friend WithEvents lblTotExpInfo As System.Windows.Forms.Label
    Friend WithEvents lblAvgExp As System.Windows.Forms.Label
    Friend WithEvents lblAvgExpInfo As System.Windows.Forms.Label
    Friend WithEvents lblCurAmt As System.Windows.Forms.Label
    Friend WithEvents lblCurAmtInfo As System.Windows.Forms.Label
    Friend WithEvents lblCurAvl As System.Windows.Forms.Label
    Friend WithEvents lblCurAvlInfo As System.Windows.Forms.Label
    Friend WithEvents lblSpNote As System.Windows.Forms.Label
    Friend WithEvents lblPeriodsInfo As System.Windows.Forms.Label
    Friend WithEvents lblPeriods As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CategoryStats))
        Me.lblCat = New System.Windows.Forms.Label
        Me.lblCatInfo = New System.Windows.Forms.Label
        Me.lblSDate = New System.Windows.Forms.Label
        Me.lblSDateInfo = New System.Windows.Forms.Label
        Me.lblTotExp = New System.Windows.Forms.Label
        Me.lblTotExpInfo = New System.Windows.Forms.Label
        Me.lblAvgExp = New System.Windows.Forms.Label
        Me.lblAvgExpInfo = New System.Windows.Forms.Label
        Me.lblCurAmt = New System.Windows.Forms.Label
        Me.lblCurAmtInfo = New System.Windows.Forms.Label
        Me.lblCurAvl = New System.Windows.Forms.Label
        Me.lblCurAvlInfo = New System.Windows.Forms.Label
        Me.lblSpNote = New System.Windows.Forms.Label
        Me.lblPeriodsInfo = New System.Windows.Forms.Label
        Me.lblPeriods = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lblCat
        '
        Me.lblCat.AutoEllipsis = True
        Me.lblCat.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCat.Location = New System.Drawing.Point(16, 24)
        Me.lblCat.Name = "lblCat"
        Me.lblCat.Size = New System.Drawing.Size(162, 23)
        Me.lblCat.TabIndex = 0
        Me.lblCat.Text = "Category:"
        '
        'lblCatInfo
        '
        Me.lblCatInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCatInfo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCatInfo.Location = New System.Drawing.Point(178, 24)
        Me.lblCatInfo.Name = "lblCatInfo"
        Me.lblCatInfo.Size = New System.Drawing.Size(140, 23)
        Me.lblCatInfo.TabIndex = 1
        Me.lblCatInfo.Text = "-"
        Me.lblCatInfo.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblSDate
        '
        Me.lblSDate.AutoEllipsis = True
        Me.lblSDate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSDate.Location = New System.Drawing.Point(16, 48)
        Me.lblSDate.Name = "lblSDate"
        Me.lblSDate.Size = New System.Drawing.Size(162, 23)
        Me.lblSDate.TabIndex = 2
        Me.lblSDate.Text = "Since:"
        '
        'lblSDateInfo
        '
        Me.lblSDateInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSDateInfo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSDateInfo.Location = New System.Drawing.Point(178, 48)
        Me.lblSDateInfo.Name = "lblSDateInfo"
        Me.lblSDateInfo.Size = New System.Drawing.Size(140, 23)
        Me.lblSDateInfo.TabIndex = 3
        Me.lblSDateInfo.Text = "-"
        Me.lblSDateInfo.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblTotExp
        '
        Me.lblTotExp.AutoEllipsis = True
        Me.lblTotExp.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotExp.Location = New System.Drawing.Point(16, 72)
        Me.lblTotExp.Name = "lblTotExp"
        Me.lblTotExp.Size = New System.Drawing.Size(162, 23)
        Me.lblTotExp.TabIndex = 4
        Me.lblTotExp.Text = "Total Expenses:"
        '
        'lblTotExpInfo
        '
        Me.lblTotExpInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTotExpInfo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotExpInfo.Location = New System.Drawing.Point(178, 72)
        Me.lblTotExpInfo.Name = "lblTotExpInfo"
        Me.lblTotExpInfo.Size = New System.Drawing.Size(140, 23)
        Me.lblTotExpInfo.TabIndex = 5
        Me.lblTotExpInfo.Text = "-"
        Me.lblTotExpInfo.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblAvgExp
        '
        Me.lblAvgExp.AutoEllipsis = True
        Me.lblAvgExp.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAvgExp.Location = New System.Drawing.Point(16, 96)
        Me.lblAvgExp.Name = "lblAvgExp"
        Me.lblAvgExp.Size = New System.Drawing.Size(162, 23)
        Me.lblAvgExp.TabIndex = 6
        Me.lblAvgExp.Text = "Average Weekly Expenses:"
        '
        'lblAvgExpInfo
        '
        Me.lblAvgExpInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAvgExpInfo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAvgExpInfo.Location = New System.Drawing.Point(178, 96)
        Me.lblAvgExpInfo.Name = "lblAvgExpInfo"
        Me.lblAvgExpInfo.Size = New System.Drawing.Size(140, 23)
        Me.lblAvgExpInfo.TabIndex = 7
        Me.lblAvgExpInfo.Text = "-"
        Me.lblAvgExpInfo.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblCurAmt
        '
        Me.lblCurAmt.AutoEllipsis = True
        Me.lblCurAmt.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCurAmt.Location = New System.Drawing.Point(16, 144)
        Me.lblCurAmt.Name = "lblCurAmt"
        Me.lblCurAmt.Size = New System.Drawing.Size(162, 23)
        Me.lblCurAmt.TabIndex = 8
        Me.lblCurAmt.Text = "Current Allotment:"
        '
        'lblCurAmtInfo
        '
        Me.lblCurAmtInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCurAmtInfo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCurAmtInfo.Location = New System.Drawing.Point(178, 144)
        Me.lblCurAmtInfo.Name = "lblCurAmtInfo"
        Me.lblCurAmtInfo.Size = New System.Drawing.Size(140, 23)
        Me.lblCurAmtInfo.TabIndex = 9
        Me.lblCurAmtInfo.Text = "-"
        Me.lblCurAmtInfo.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblCurAvl
        '
        Me.lblCurAvl.AutoEllipsis = True
        Me.lblCurAvl.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCurAvl.Location = New System.Drawing.Point(16, 168)
        Me.lblCurAvl.Name = "lblCurAvl"
        Me.lblCurAvl.Size = New System.Drawing.Size(162, 23)
        Me.lblCurAvl.TabIndex = 10
        Me.lblCurAvl.Text = "Currently Available:"
        '
        'lblCurAvlInfo
        '
        Me.lblCurAvlInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCurAvlInfo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCurAvlInfo.Location = New System.Drawing.Point(178, 168)
        Me.lblCurAvlInfo.Name = "lblCurAvlInfo"
        Me.lblCurAvlInfo.Size = New System.Drawing.Size(140, 23)
        Me.lblCurAvlInfo.TabIndex = 11
        Me.lblCurAvlInfo.Text = "-"
        Me.lblCurAvlInfo.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblSpNote
        '
        Me.lblSpNote.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.lblSpNote.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSpNote.ForeColor = System.Drawing.Color.Blue
        Me.lblSpNote.Location = New System.Drawing.Point(16, 200)
        Me.lblSpNote.Name = "lblSpNote"
        Me.lblSpNote.Size = New System.Drawing.Size(294, 32)
        Me.lblSpNote.TabIndex = 12
        '
        'lblPeriodsInfo
        '
        Me.lblPeriodsInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPeriodsInfo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPeriodsInfo.Location = New System.Drawing.Point(178, 120)
        Me.lblPeriodsInfo.Name = "lblPeriodsInfo"
        Me.lblPeriodsInfo.Size = New System.Drawing.Size(140, 23)
        Me.lblPeriodsInfo.TabIndex = 14
        Me.lblPeriodsInfo.Text = "-"
        Me.lblPeriodsInfo.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblPeriods
        '
        Me.lblPeriods.AutoEllipsis = True
        Me.lblPeriods.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPeriods.Location = New System.Drawing.Point(16, 120)
        Me.lblPeriods.Name = "lblPeriods"
        Me.lblPeriods.Size = New System.Drawing.Size(162, 23)
        Me.lblPeriods.TabIndex = 13
        Me.lblPeriods.Text = "# of Periods:"
        '
        'CategoryStats
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(342, 246)
        Me.Controls.Add(Me.lblPeriodsInfo)
        Me.Controls.Add(Me.lblPeriods)
        Me.Controls.Add(Me.lblSpNote)
        Me.Controls.Add(Me.lblCurAvlInfo)
        Me.Controls.Add(Me.lblCurAvl)
        Me.Controls.Add(Me.lblCurAmtInfo)
        Me.Controls.Add(Me.lblCurAmt)
        Me.Controls.Add(Me.lblAvgExpInfo)
        Me.Controls.Add(Me.lblAvgExp)
        Me.Controls.Add(Me.lblTotExpInfo)
        Me.Controls.Add(Me.lblTotExp)
        Me.Controls.Add(Me.lblSDateInfo)
        Me.Controls.Add(Me.lblSDate)
        Me.Controls.Add(Me.lblCatInfo)
        Me.Controls.Add(Me.lblCat)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CategoryStats"
        Me.Text = "Category Statistics"
        Me.ResumeLayout(False)

    End Sub

End Class
