<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AllocOrNot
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
                Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AllocOrNot))
                Me.txbAllocAmt = New System.Windows.Forms.TextBox
                Me.txbNRIncome = New System.Windows.Forms.TextBox
                Me.lblNotNec = New System.Windows.Forms.Label
                Me.lblExplanation = New System.Windows.Forms.Label
                Me.lblAllocated = New System.Windows.Forms.Label
                Me.cbtNo = New System.Windows.Forms.Button
                Me.cbtYes = New System.Windows.Forms.Button
                Me.lblIncome = New System.Windows.Forms.Label
                Me.cmbIncome = New System.Windows.Forms.ComboBox
                Me.lblAllocate = New System.Windows.Forms.Label
                Me.lblNRIncome = New System.Windows.Forms.Label
                Me.grbNotes = New System.Windows.Forms.GroupBox
                Me.grbNotes.SuspendLayout()
                Me.SuspendLayout()
                '
                'txbAllocAmt
                '
                Me.txbAllocAmt.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                Me.txbAllocAmt.Location = New System.Drawing.Point(181, 174)
                Me.txbAllocAmt.Name = "txbAllocAmt"
                Me.txbAllocAmt.Size = New System.Drawing.Size(100, 21)
                Me.txbAllocAmt.TabIndex = 3
                '
                'txbNRIncome
                '
                Me.txbNRIncome.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                Me.txbNRIncome.Location = New System.Drawing.Point(181, 137)
                Me.txbNRIncome.Name = "txbNRIncome"
                Me.txbNRIncome.ReadOnly = True
                Me.txbNRIncome.Size = New System.Drawing.Size(100, 21)
                Me.txbNRIncome.TabIndex = 20
                Me.txbNRIncome.TabStop = False
                '
                'lblNotNec
                '
                Me.lblNotNec.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                Me.lblNotNec.ForeColor = System.Drawing.Color.Blue
                Me.lblNotNec.Location = New System.Drawing.Point(4, 11)
                Me.lblNotNec.Name = "lblNotNec"
                Me.lblNotNec.Size = New System.Drawing.Size(433, 27)
                Me.lblNotNec.TabIndex = 8
                Me.lblNotNec.Text = "Skip this step for automatically allocated income sources."
                '
                'lblExplanation
                '
                Me.lblExplanation.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                Me.lblExplanation.Location = New System.Drawing.Point(4, 43)
                Me.lblExplanation.Name = "lblExplanation"
                Me.lblExplanation.Size = New System.Drawing.Size(433, 30)
                Me.lblExplanation.TabIndex = 9
                Me.lblExplanation.Text = "Income that is not allocated will cause Free Assets to increase, but it is always" & _
                " possible to allocate income at a later time in the Budget Manager module."
                '
                'lblAllocated
                '
                Me.lblAllocated.AutoSize = True
                Me.lblAllocated.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                Me.lblAllocated.Location = New System.Drawing.Point(74, 176)
                Me.lblAllocated.Name = "lblAllocated"
                Me.lblAllocated.Size = New System.Drawing.Size(104, 15)
                Me.lblAllocated.TabIndex = 21
                Me.lblAllocated.Text = "Allocated Income:"
                Me.lblAllocated.TextAlign = System.Drawing.ContentAlignment.MiddleRight
                '
                'cbtNo
                '
                Me.cbtNo.BackColor = System.Drawing.Color.CornflowerBlue
                Me.cbtNo.Cursor = System.Windows.Forms.Cursors.Hand
                Me.cbtNo.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                Me.cbtNo.Location = New System.Drawing.Point(535, 68)
                Me.cbtNo.Name = "cbtNo"
                Me.cbtNo.Size = New System.Drawing.Size(90, 45)
                Me.cbtNo.TabIndex = 1
                Me.cbtNo.Text = "Skip"
                Me.cbtNo.UseVisualStyleBackColor = False
                '
                'cbtYes
                '
                Me.cbtYes.BackColor = System.Drawing.Color.LimeGreen
                Me.cbtYes.Cursor = System.Windows.Forms.Cursors.Hand
                Me.cbtYes.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                Me.cbtYes.Location = New System.Drawing.Point(535, 138)
                Me.cbtYes.Name = "cbtYes"
                Me.cbtYes.Size = New System.Drawing.Size(90, 45)
                Me.cbtYes.TabIndex = 5
                Me.cbtYes.Text = "Allocate"
                Me.cbtYes.UseVisualStyleBackColor = False
                '
                'lblIncome
                '
                Me.lblIncome.AutoSize = True
                Me.lblIncome.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                Me.lblIncome.Location = New System.Drawing.Point(321, 155)
                Me.lblIncome.Name = "lblIncome"
                Me.lblIncome.Size = New System.Drawing.Size(90, 15)
                Me.lblIncome.TabIndex = 18
                Me.lblIncome.Text = "Income Source"
                Me.lblIncome.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
                '
                'cmbIncome
                '
                Me.cmbIncome.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
                Me.cmbIncome.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                Me.cmbIncome.Location = New System.Drawing.Point(321, 173)
                Me.cmbIncome.Name = "cmbIncome"
                Me.cmbIncome.Size = New System.Drawing.Size(168, 23)
                Me.cmbIncome.TabIndex = 4
                '
                'lblAllocate
                '
                Me.lblAllocate.AutoSize = True
                Me.lblAllocate.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                Me.lblAllocate.Location = New System.Drawing.Point(32, 16)
                Me.lblAllocate.Name = "lblAllocate"
                Me.lblAllocate.Size = New System.Drawing.Size(482, 18)
                Me.lblAllocate.TabIndex = 15
                Me.lblAllocate.Text = "Would you like to allocate any portion of this income for budgeting?"
                '
                'lblNRIncome
                '
                Me.lblNRIncome.AutoSize = True
                Me.lblNRIncome.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                Me.lblNRIncome.Location = New System.Drawing.Point(47, 139)
                Me.lblNRIncome.Name = "lblNRIncome"
                Me.lblNRIncome.Size = New System.Drawing.Size(131, 15)
                Me.lblNRIncome.TabIndex = 13
                Me.lblNRIncome.Text = "Available for Allocation:"
                Me.lblNRIncome.TextAlign = System.Drawing.ContentAlignment.MiddleRight
                '
                'grbNotes
                '
                Me.grbNotes.Controls.Add(Me.lblNotNec)
                Me.grbNotes.Controls.Add(Me.lblExplanation)
                Me.grbNotes.Location = New System.Drawing.Point(35, 43)
                Me.grbNotes.Name = "grbNotes"
                Me.grbNotes.Size = New System.Drawing.Size(443, 78)
                Me.grbNotes.TabIndex = 22
                Me.grbNotes.TabStop = False
                '
                'AllocOrNot
                '
                Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
                Me.ClientSize = New System.Drawing.Size(647, 215)
                Me.Controls.Add(Me.txbAllocAmt)
                Me.Controls.Add(Me.txbNRIncome)
                Me.Controls.Add(Me.lblAllocated)
                Me.Controls.Add(Me.cbtNo)
                Me.Controls.Add(Me.cbtYes)
                Me.Controls.Add(Me.lblIncome)
                Me.Controls.Add(Me.cmbIncome)
                Me.Controls.Add(Me.lblAllocate)
                Me.Controls.Add(Me.lblNRIncome)
                Me.Controls.Add(Me.grbNotes)
                Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
                Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
                Me.MaximizeBox = False
                Me.MinimizeBox = False
                Me.Name = "AllocOrNot"
                Me.ShowInTaskbar = False
                Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
                Me.Text = "Allocate Income?"
                Me.grbNotes.ResumeLayout(False)
                Me.ResumeLayout(False)
                Me.PerformLayout()

        End Sub
        Friend WithEvents txbAllocAmt As System.Windows.Forms.TextBox
        Friend WithEvents txbNRIncome As System.Windows.Forms.TextBox
    Friend WithEvents lblNotNec As System.Windows.Forms.Label
        Friend WithEvents lblExplanation As System.Windows.Forms.Label
        Friend WithEvents lblAllocated As System.Windows.Forms.Label
    Friend WithEvents cbtNo As System.Windows.Forms.Button
    Friend WithEvents cbtYes As System.Windows.Forms.Button
        Friend WithEvents lblIncome As System.Windows.Forms.Label
    Friend WithEvents cmbIncome As System.Windows.Forms.ComboBox
        Friend WithEvents lblAllocate As System.Windows.Forms.Label
        Friend WithEvents lblNRIncome As System.Windows.Forms.Label
    Friend WithEvents grbNotes As System.Windows.Forms.GroupBox
End Class
