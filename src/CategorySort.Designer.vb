<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CategorySort
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lsbCategories As System.Windows.Forms.ListBox
    Friend WithEvents cbtSave As System.Windows.Forms.Button
    Friend WithEvents cbtCancel As System.Windows.Forms.Button
    Friend WithEvents cbtDownCat As System.Windows.Forms.Button
    Friend WithEvents lblInstructions As System.Windows.Forms.Label
    Friend WithEvents cbtUpCat As System.Windows.Forms.Button

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CategorySort))
        Me.cbtDownCat = New System.Windows.Forms.Button
        Me.cbtUpCat = New System.Windows.Forms.Button
        Me.lsbCategories = New System.Windows.Forms.ListBox
        Me.cbtSave = New System.Windows.Forms.Button
        Me.cbtCancel = New System.Windows.Forms.Button
        Me.lblInstructions = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'cbtDownCat
        '
        Me.cbtDownCat.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbtDownCat.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtDownCat.Image = CType(resources.GetObject("cbtDownCat.Image"), System.Drawing.Image)
        Me.cbtDownCat.Location = New System.Drawing.Point(314, 194)
        Me.cbtDownCat.Name = "cbtDownCat"
        Me.cbtDownCat.Size = New System.Drawing.Size(25, 30)
        Me.cbtDownCat.TabIndex = 14
        '
        'cbtUpCat
        '
        Me.cbtUpCat.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbtUpCat.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtUpCat.Image = CType(resources.GetObject("cbtUpCat.Image"), System.Drawing.Image)
        Me.cbtUpCat.Location = New System.Drawing.Point(314, 154)
        Me.cbtUpCat.Name = "cbtUpCat"
        Me.cbtUpCat.Size = New System.Drawing.Size(25, 30)
        Me.cbtUpCat.TabIndex = 13
        '
        'lsbCategories
        '
        Me.lsbCategories.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lsbCategories.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lsbCategories.ItemHeight = 15
        Me.lsbCategories.Location = New System.Drawing.Point(24, 48)
        Me.lsbCategories.Name = "lsbCategories"
        Me.lsbCategories.Size = New System.Drawing.Size(280, 289)
        Me.lsbCategories.TabIndex = 12
        '
        'cbtSave
        '
        Me.cbtSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbtSave.BackColor = System.Drawing.Color.LimeGreen
        Me.cbtSave.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtSave.Location = New System.Drawing.Point(184, 360)
        Me.cbtSave.Name = "cbtSave"
        Me.cbtSave.Size = New System.Drawing.Size(75, 23)
        Me.cbtSave.TabIndex = 15
        Me.cbtSave.Text = "Save"
        Me.cbtSave.UseVisualStyleBackColor = False
        '
        'cbtCancel
        '
        Me.cbtCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbtCancel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtCancel.Location = New System.Drawing.Point(279, 360)
        Me.cbtCancel.Name = "cbtCancel"
        Me.cbtCancel.Size = New System.Drawing.Size(75, 23)
        Me.cbtCancel.TabIndex = 16
        Me.cbtCancel.Text = "Cancel"
        '
        'lblInstructions
        '
        Me.lblInstructions.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInstructions.Location = New System.Drawing.Point(21, 13)
        Me.lblInstructions.Name = "lblInstructions"
        Me.lblInstructions.Size = New System.Drawing.Size(291, 33)
        Me.lblInstructions.TabIndex = 17
        Me.lblInstructions.Text = "Select a category to move and click UP or DOWN to change the sort order."
        '
        'CategorySort
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(392, 402)
        Me.Controls.Add(Me.lblInstructions)
        Me.Controls.Add(Me.cbtCancel)
        Me.Controls.Add(Me.cbtSave)
        Me.Controls.Add(Me.cbtDownCat)
        Me.Controls.Add(Me.cbtUpCat)
        Me.Controls.Add(Me.lsbCategories)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CategorySort"
        Me.ShowInTaskbar = False
        Me.Text = "Define Category Sort Order"
        Me.ResumeLayout(False)

    End Sub

End Class
