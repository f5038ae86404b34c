<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TransSearch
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TransSearch))
        Me.lblInstructions = New System.Windows.Forms.Label()
        Me.lblTrans = New System.Windows.Forms.Label()
        Me.txbTransFrom = New System.Windows.Forms.TextBox()
        Me.lbl1 = New System.Windows.Forms.Label()
        Me.lbl2 = New System.Windows.Forms.Label()
        Me.txbTransTo = New System.Windows.Forms.TextBox()
        Me.lbl4 = New System.Windows.Forms.Label()
        Me.txbDateTo = New System.Windows.Forms.TextBox()
        Me.lbl3 = New System.Windows.Forms.Label()
        Me.txbDateFrom = New System.Windows.Forms.TextBox()
        Me.lblDate = New System.Windows.Forms.Label()
        Me.txbDescFrom = New System.Windows.Forms.TextBox()
        Me.lblDesc = New System.Windows.Forms.Label()
        Me.lbl8 = New System.Windows.Forms.Label()
        Me.txbAmtTo = New System.Windows.Forms.TextBox()
        Me.lbl7 = New System.Windows.Forms.Label()
        Me.txbAmtFrom = New System.Windows.Forms.TextBox()
        Me.lblAmt = New System.Windows.Forms.Label()
        Me.lblAcct = New System.Windows.Forms.Label()
        Me.txbTrckFrom = New System.Windows.Forms.TextBox()
        Me.lblTrck = New System.Windows.Forms.Label()
        Me.cbtSearch = New System.Windows.Forms.Button()
        Me.cbtCancel = New System.Windows.Forms.Button()
        Me.lblType = New System.Windows.Forms.Label()
        Me.cmbType = New System.Windows.Forms.ComboBox()
        Me.cmbAcct = New System.Windows.Forms.ComboBox()
        Me.chbAllotments = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'lblInstructions
        '
        Me.lblInstructions.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInstructions.Location = New System.Drawing.Point(45, 25)
        Me.lblInstructions.Name = "lblInstructions"
        Me.lblInstructions.Size = New System.Drawing.Size(492, 50)
        Me.lblInstructions.TabIndex = 0
        Me.lblInstructions.Text = "Define the criteria..."
        '
        'lblTrans
        '
        Me.lblTrans.AutoSize = True
        Me.lblTrans.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTrans.Location = New System.Drawing.Point(16, 122)
        Me.lblTrans.Name = "lblTrans"
        Me.lblTrans.Size = New System.Drawing.Size(92, 16)
        Me.lblTrans.TabIndex = 1
        Me.lblTrans.Text = "Transaction #"
        Me.lblTrans.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txbTransFrom
        '
        Me.txbTransFrom.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txbTransFrom.Location = New System.Drawing.Point(200, 120)
        Me.txbTransFrom.Name = "txbTransFrom"
        Me.txbTransFrom.Size = New System.Drawing.Size(152, 21)
        Me.txbTransFrom.TabIndex = 3
        '
        'lbl1
        '
        Me.lbl1.AutoSize = True
        Me.lbl1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl1.Location = New System.Drawing.Point(160, 122)
        Me.lbl1.Name = "lbl1"
        Me.lbl1.Size = New System.Drawing.Size(36, 15)
        Me.lbl1.TabIndex = 3
        Me.lbl1.Text = "From"
        Me.lbl1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl2
        '
        Me.lbl2.AutoSize = True
        Me.lbl2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl2.Location = New System.Drawing.Point(368, 122)
        Me.lbl2.Name = "lbl2"
        Me.lbl2.Size = New System.Drawing.Size(20, 15)
        Me.lbl2.TabIndex = 5
        Me.lbl2.Text = "To"
        Me.lbl2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txbTransTo
        '
        Me.txbTransTo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txbTransTo.Location = New System.Drawing.Point(408, 120)
        Me.txbTransTo.Name = "txbTransTo"
        Me.txbTransTo.Size = New System.Drawing.Size(152, 21)
        Me.txbTransTo.TabIndex = 4
        '
        'lbl4
        '
        Me.lbl4.AutoSize = True
        Me.lbl4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl4.Location = New System.Drawing.Point(368, 154)
        Me.lbl4.Name = "lbl4"
        Me.lbl4.Size = New System.Drawing.Size(20, 15)
        Me.lbl4.TabIndex = 10
        Me.lbl4.Text = "To"
        Me.lbl4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txbDateTo
        '
        Me.txbDateTo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txbDateTo.Location = New System.Drawing.Point(408, 152)
        Me.txbDateTo.Name = "txbDateTo"
        Me.txbDateTo.Size = New System.Drawing.Size(152, 21)
        Me.txbDateTo.TabIndex = 6
        '
        'lbl3
        '
        Me.lbl3.AutoSize = True
        Me.lbl3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl3.Location = New System.Drawing.Point(160, 154)
        Me.lbl3.Name = "lbl3"
        Me.lbl3.Size = New System.Drawing.Size(36, 15)
        Me.lbl3.TabIndex = 8
        Me.lbl3.Text = "From"
        Me.lbl3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txbDateFrom
        '
        Me.txbDateFrom.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txbDateFrom.Location = New System.Drawing.Point(200, 152)
        Me.txbDateFrom.Name = "txbDateFrom"
        Me.txbDateFrom.Size = New System.Drawing.Size(152, 21)
        Me.txbDateFrom.TabIndex = 5
        '
        'lblDate
        '
        Me.lblDate.AutoSize = True
        Me.lblDate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDate.Location = New System.Drawing.Point(16, 154)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(37, 16)
        Me.lblDate.TabIndex = 6
        Me.lblDate.Text = "Date"
        Me.lblDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txbDescFrom
        '
        Me.txbDescFrom.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txbDescFrom.Location = New System.Drawing.Point(200, 184)
        Me.txbDescFrom.Name = "txbDescFrom"
        Me.txbDescFrom.Size = New System.Drawing.Size(152, 21)
        Me.txbDescFrom.TabIndex = 7
        '
        'lblDesc
        '
        Me.lblDesc.AutoSize = True
        Me.lblDesc.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDesc.Location = New System.Drawing.Point(16, 186)
        Me.lblDesc.Name = "lblDesc"
        Me.lblDesc.Size = New System.Drawing.Size(79, 16)
        Me.lblDesc.TabIndex = 11
        Me.lblDesc.Text = "Description"
        Me.lblDesc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl8
        '
        Me.lbl8.AutoSize = True
        Me.lbl8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl8.Location = New System.Drawing.Point(368, 218)
        Me.lbl8.Name = "lbl8"
        Me.lbl8.Size = New System.Drawing.Size(20, 15)
        Me.lbl8.TabIndex = 20
        Me.lbl8.Text = "To"
        Me.lbl8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txbAmtTo
        '
        Me.txbAmtTo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txbAmtTo.Location = New System.Drawing.Point(408, 216)
        Me.txbAmtTo.Name = "txbAmtTo"
        Me.txbAmtTo.Size = New System.Drawing.Size(152, 21)
        Me.txbAmtTo.TabIndex = 10
        '
        'lbl7
        '
        Me.lbl7.AutoSize = True
        Me.lbl7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl7.Location = New System.Drawing.Point(160, 218)
        Me.lbl7.Name = "lbl7"
        Me.lbl7.Size = New System.Drawing.Size(36, 15)
        Me.lbl7.TabIndex = 18
        Me.lbl7.Text = "From"
        Me.lbl7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txbAmtFrom
        '
        Me.txbAmtFrom.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txbAmtFrom.Location = New System.Drawing.Point(200, 216)
        Me.txbAmtFrom.Name = "txbAmtFrom"
        Me.txbAmtFrom.Size = New System.Drawing.Size(152, 21)
        Me.txbAmtFrom.TabIndex = 9
        '
        'lblAmt
        '
        Me.lblAmt.AutoSize = True
        Me.lblAmt.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAmt.Location = New System.Drawing.Point(16, 218)
        Me.lblAmt.Name = "lblAmt"
        Me.lblAmt.Size = New System.Drawing.Size(57, 16)
        Me.lblAmt.TabIndex = 16
        Me.lblAmt.Text = "Amount"
        Me.lblAmt.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblAcct
        '
        Me.lblAcct.AutoSize = True
        Me.lblAcct.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAcct.Location = New System.Drawing.Point(16, 250)
        Me.lblAcct.Name = "lblAcct"
        Me.lblAcct.Size = New System.Drawing.Size(59, 16)
        Me.lblAcct.TabIndex = 21
        Me.lblAcct.Text = "Account"
        Me.lblAcct.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txbTrckFrom
        '
        Me.txbTrckFrom.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txbTrckFrom.Location = New System.Drawing.Point(200, 280)
        Me.txbTrckFrom.Name = "txbTrckFrom"
        Me.txbTrckFrom.Size = New System.Drawing.Size(152, 21)
        Me.txbTrckFrom.TabIndex = 15
        '
        'lblTrck
        '
        Me.lblTrck.AutoSize = True
        Me.lblTrck.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTrck.Location = New System.Drawing.Point(16, 282)
        Me.lblTrck.Name = "lblTrck"
        Me.lblTrck.Size = New System.Drawing.Size(99, 16)
        Me.lblTrck.TabIndex = 31
        Me.lblTrck.Text = "Tracking Code"
        Me.lblTrck.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cbtSearch
        '
        Me.cbtSearch.BackColor = System.Drawing.Color.CornflowerBlue
        Me.cbtSearch.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtSearch.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtSearch.Location = New System.Drawing.Point(288, 336)
        Me.cbtSearch.Name = "cbtSearch"
        Me.cbtSearch.Size = New System.Drawing.Size(96, 24)
        Me.cbtSearch.TabIndex = 1
        Me.cbtSearch.Text = "Search"
        Me.cbtSearch.UseVisualStyleBackColor = False
        '
        'cbtCancel
        '
        Me.cbtCancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cbtCancel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtCancel.Location = New System.Drawing.Point(408, 336)
        Me.cbtCancel.Name = "cbtCancel"
        Me.cbtCancel.Size = New System.Drawing.Size(96, 24)
        Me.cbtCancel.TabIndex = 2
        Me.cbtCancel.Text = "Cancel"
        '
        'lblType
        '
        Me.lblType.AutoSize = True
        Me.lblType.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblType.Location = New System.Drawing.Point(16, 90)
        Me.lblType.Name = "lblType"
        Me.lblType.Size = New System.Drawing.Size(38, 16)
        Me.lblType.TabIndex = 38
        Me.lblType.Text = "Type"
        Me.lblType.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbType
        '
        Me.cmbType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbType.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbType.Location = New System.Drawing.Point(200, 88)
        Me.cmbType.Name = "cmbType"
        Me.cmbType.Size = New System.Drawing.Size(168, 23)
        Me.cmbType.TabIndex = 17
        '
        'cmbAcct
        '
        Me.cmbAcct.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAcct.DropDownWidth = 300
        Me.cmbAcct.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbAcct.Location = New System.Drawing.Point(200, 248)
        Me.cmbAcct.Name = "cmbAcct"
        Me.cmbAcct.Size = New System.Drawing.Size(168, 23)
        Me.cmbAcct.TabIndex = 11
        '
        'chbAllotments
        '
        Me.chbAllotments.AutoSize = True
        Me.chbAllotments.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chbAllotments.Location = New System.Drawing.Point(24, 338)
        Me.chbAllotments.Name = "chbAllotments"
        Me.chbAllotments.Size = New System.Drawing.Size(125, 19)
        Me.chbAllotments.TabIndex = 40
        Me.chbAllotments.TabStop = False
        Me.chbAllotments.Text = "Search Allotments"
        '
        'TransSearch
        '
        Me.AcceptButton = Me.cbtSearch
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.AutoScroll = True
        Me.AutoScrollMargin = New System.Drawing.Size(20, 20)
        Me.CancelButton = Me.cbtCancel
        Me.ClientSize = New System.Drawing.Size(584, 382)
        Me.Controls.Add(Me.chbAllotments)
        Me.Controls.Add(Me.cmbAcct)
        Me.Controls.Add(Me.cmbType)
        Me.Controls.Add(Me.lblType)
        Me.Controls.Add(Me.cbtCancel)
        Me.Controls.Add(Me.cbtSearch)
        Me.Controls.Add(Me.txbTrckFrom)
        Me.Controls.Add(Me.txbAmtTo)
        Me.Controls.Add(Me.txbAmtFrom)
        Me.Controls.Add(Me.txbDescFrom)
        Me.Controls.Add(Me.txbDateTo)
        Me.Controls.Add(Me.txbDateFrom)
        Me.Controls.Add(Me.txbTransTo)
        Me.Controls.Add(Me.txbTransFrom)
        Me.Controls.Add(Me.lblTrck)
        Me.Controls.Add(Me.lblAcct)
        Me.Controls.Add(Me.lbl8)
        Me.Controls.Add(Me.lbl7)
        Me.Controls.Add(Me.lblAmt)
        Me.Controls.Add(Me.lblDesc)
        Me.Controls.Add(Me.lbl4)
        Me.Controls.Add(Me.lbl3)
        Me.Controls.Add(Me.lblDate)
        Me.Controls.Add(Me.lbl2)
        Me.Controls.Add(Me.lbl1)
        Me.Controls.Add(Me.lblTrans)
        Me.Controls.Add(Me.lblInstructions)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "TransSearch"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Transaction Search Selection Criteria"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblInstructions As System.Windows.Forms.Label
    Friend WithEvents txbTransFrom As System.Windows.Forms.TextBox
    Friend WithEvents lblTrans As System.Windows.Forms.Label
    Friend WithEvents lbl1 As System.Windows.Forms.Label
    Friend WithEvents lbl2 As System.Windows.Forms.Label
    Friend WithEvents txbTransTo As System.Windows.Forms.TextBox
    Friend WithEvents lbl4 As System.Windows.Forms.Label
    Friend WithEvents txbDateTo As System.Windows.Forms.TextBox
    Friend WithEvents lbl3 As System.Windows.Forms.Label
    Friend WithEvents txbDateFrom As System.Windows.Forms.TextBox
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents lbl8 As System.Windows.Forms.Label
    Friend WithEvents txbAmtTo As System.Windows.Forms.TextBox
    Friend WithEvents lbl7 As System.Windows.Forms.Label
    Friend WithEvents txbAmtFrom As System.Windows.Forms.TextBox
    Friend WithEvents lblAmt As System.Windows.Forms.Label
    Friend WithEvents lblAcct As System.Windows.Forms.Label
    Friend WithEvents txbTrckFrom As System.Windows.Forms.TextBox
    Friend WithEvents lblTrck As System.Windows.Forms.Label
    Friend WithEvents cbtSearch As System.Windows.Forms.Button
    Friend WithEvents cbtCancel As System.Windows.Forms.Button
    Friend WithEvents lblType As System.Windows.Forms.Label
    Friend WithEvents cmbType As System.Windows.Forms.ComboBox
    Friend WithEvents txbDescFrom As System.Windows.Forms.TextBox
    Friend WithEvents lblDesc As System.Windows.Forms.Label
    Friend WithEvents cmbAcct As System.Windows.Forms.ComboBox
    Friend WithEvents chbAllotments As System.Windows.Forms.CheckBox
End Class
