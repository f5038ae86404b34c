<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Calculator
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Calculator))
        Me.txbDisplay = New System.Windows.Forms.TextBox
        Me.cbtDigit7 = New System.Windows.Forms.Button
        Me.cbtDigit8 = New System.Windows.Forms.Button
        Me.cbtDigit9 = New System.Windows.Forms.Button
        Me.cbtDivide = New System.Windows.Forms.Button
        Me.cbtDigit4 = New System.Windows.Forms.Button
        Me.cbtDigit5 = New System.Windows.Forms.Button
        Me.cbtDigit6 = New System.Windows.Forms.Button
        Me.cbtMultiply = New System.Windows.Forms.Button
        Me.cbtDigit1 = New System.Windows.Forms.Button
        Me.cbtDigit2 = New System.Windows.Forms.Button
        Me.cbtDigit3 = New System.Windows.Forms.Button
        Me.cbtSubtract = New System.Windows.Forms.Button
        Me.cbtDigit0 = New System.Windows.Forms.Button
        Me.cbtPoint = New System.Windows.Forms.Button
        Me.cbtEquals = New System.Windows.Forms.Button
        Me.cbtAdd = New System.Windows.Forms.Button
        Me.cbtClear = New System.Windows.Forms.Button
        Me.CalcCapture = New System.Windows.Forms.Button
        Me.cbtCancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'txbDisplay
        '
        Me.txbDisplay.BackColor = System.Drawing.Color.White
        Me.txbDisplay.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txbDisplay.Location = New System.Drawing.Point(12, 12)
        Me.txbDisplay.Name = "txbDisplay"
        Me.txbDisplay.ReadOnly = True
        Me.txbDisplay.Size = New System.Drawing.Size(178, 26)
        Me.txbDisplay.TabIndex = 0
        Me.txbDisplay.TabStop = False
        Me.txbDisplay.Text = "0"
        Me.txbDisplay.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cbtDigit7
        '
        Me.cbtDigit7.Location = New System.Drawing.Point(12, 46)
        Me.cbtDigit7.Name = "cbtDigit7"
        Me.cbtDigit7.Size = New System.Drawing.Size(40, 30)
        Me.cbtDigit7.TabIndex = 1
        Me.cbtDigit7.Text = "7"
        '
        'cbtDigit8
        '
        Me.cbtDigit8.Location = New System.Drawing.Point(58, 46)
        Me.cbtDigit8.Name = "cbtDigit8"
        Me.cbtDigit8.Size = New System.Drawing.Size(40, 30)
        Me.cbtDigit8.TabIndex = 2
        Me.cbtDigit8.Text = "8"
        '
        'cbtDigit9
        '
        Me.cbtDigit9.Location = New System.Drawing.Point(104, 46)
        Me.cbtDigit9.Name = "cbtDigit9"
        Me.cbtDigit9.Size = New System.Drawing.Size(40, 30)
        Me.cbtDigit9.TabIndex = 3
        Me.cbtDigit9.Text = "9"
        '
        'cbtDivide
        '
        Me.cbtDivide.Location = New System.Drawing.Point(150, 46)
        Me.cbtDivide.Name = "cbtDivide"
        Me.cbtDivide.Size = New System.Drawing.Size(40, 30)
        Me.cbtDivide.TabIndex = 4
        Me.cbtDivide.Tag = "/"
        Me.cbtDivide.Text = "/"
        '
        'cbtDigit4
        '
        Me.cbtDigit4.Location = New System.Drawing.Point(12, 82)
        Me.cbtDigit4.Name = "cbtDigit4"
        Me.cbtDigit4.Size = New System.Drawing.Size(40, 30)
        Me.cbtDigit4.TabIndex = 5
        Me.cbtDigit4.Text = "4"
        '
        'cbtDigit5
        '
        Me.cbtDigit5.Location = New System.Drawing.Point(58, 82)
        Me.cbtDigit5.Name = "cbtDigit5"
        Me.cbtDigit5.Size = New System.Drawing.Size(40, 30)
        Me.cbtDigit5.TabIndex = 6
        Me.cbtDigit5.Text = "5"
        '
        'cbtDigit6
        '
        Me.cbtDigit6.Location = New System.Drawing.Point(104, 82)
        Me.cbtDigit6.Name = "cbtDigit6"
        Me.cbtDigit6.Size = New System.Drawing.Size(40, 30)
        Me.cbtDigit6.TabIndex = 7
        Me.cbtDigit6.Text = "6"
        '
        'cbtMultiply
        '
        Me.cbtMultiply.Location = New System.Drawing.Point(150, 82)
        Me.cbtMultiply.Name = "cbtMultiply"
        Me.cbtMultiply.Size = New System.Drawing.Size(40, 30)
        Me.cbtMultiply.TabIndex = 8
        Me.cbtMultiply.Tag = "*"
        Me.cbtMultiply.Text = "x"
        '
        'cbtDigit1
        '
        Me.cbtDigit1.Location = New System.Drawing.Point(12, 118)
        Me.cbtDigit1.Name = "cbtDigit1"
        Me.cbtDigit1.Size = New System.Drawing.Size(40, 30)
        Me.cbtDigit1.TabIndex = 9
        Me.cbtDigit1.Text = "1"
        '
        'cbtDigit2
        '
        Me.cbtDigit2.Location = New System.Drawing.Point(58, 118)
        Me.cbtDigit2.Name = "cbtDigit2"
        Me.cbtDigit2.Size = New System.Drawing.Size(40, 30)
        Me.cbtDigit2.TabIndex = 10
        Me.cbtDigit2.Text = "2"
        '
        'cbtDigit3
        '
        Me.cbtDigit3.Location = New System.Drawing.Point(104, 118)
        Me.cbtDigit3.Name = "cbtDigit3"
        Me.cbtDigit3.Size = New System.Drawing.Size(40, 30)
        Me.cbtDigit3.TabIndex = 11
        Me.cbtDigit3.Text = "3"
        '
        'cbtSubtract
        '
        Me.cbtSubtract.Location = New System.Drawing.Point(150, 118)
        Me.cbtSubtract.Name = "cbtSubtract"
        Me.cbtSubtract.Size = New System.Drawing.Size(40, 30)
        Me.cbtSubtract.TabIndex = 12
        Me.cbtSubtract.Tag = "-"
        Me.cbtSubtract.Text = "-"
        '
        'cbtDigit0
        '
        Me.cbtDigit0.Location = New System.Drawing.Point(12, 154)
        Me.cbtDigit0.Name = "cbtDigit0"
        Me.cbtDigit0.Size = New System.Drawing.Size(40, 30)
        Me.cbtDigit0.TabIndex = 13
        Me.cbtDigit0.Text = "0"
        '
        'cbtPoint
        '
        Me.cbtPoint.Location = New System.Drawing.Point(58, 154)
        Me.cbtPoint.Name = "cbtPoint"
        Me.cbtPoint.Size = New System.Drawing.Size(40, 30)
        Me.cbtPoint.TabIndex = 14
        Me.cbtPoint.Text = "."
        '
        'cbtEquals
        '
        Me.cbtEquals.Location = New System.Drawing.Point(104, 154)
        Me.cbtEquals.Name = "cbtEquals"
        Me.cbtEquals.Size = New System.Drawing.Size(40, 30)
        Me.cbtEquals.TabIndex = 15
        Me.cbtEquals.Text = "="
        '
        'cbtAdd
        '
        Me.cbtAdd.Location = New System.Drawing.Point(150, 154)
        Me.cbtAdd.Name = "cbtAdd"
        Me.cbtAdd.Size = New System.Drawing.Size(40, 30)
        Me.cbtAdd.TabIndex = 16
        Me.cbtAdd.Tag = "+"
        Me.cbtAdd.Text = "+"
        '
        'cbtClear
        '
        Me.cbtClear.Location = New System.Drawing.Point(12, 194)
        Me.cbtClear.Name = "cbtClear"
        Me.cbtClear.Size = New System.Drawing.Size(40, 26)
        Me.cbtClear.TabIndex = 17
        Me.cbtClear.Text = "C"
        '
        'CalcCapture
        '
        Me.CalcCapture.BackColor = System.Drawing.Color.CornflowerBlue
        Me.CalcCapture.Location = New System.Drawing.Point(58, 194)
        Me.CalcCapture.Name = "CalcCapture"
        Me.CalcCapture.Size = New System.Drawing.Size(63, 26)
        Me.CalcCapture.TabIndex = 18
        Me.CalcCapture.Text = "OK"
        Me.CalcCapture.UseVisualStyleBackColor = False
        '
        'cbtCancel
        '
        Me.cbtCancel.Location = New System.Drawing.Point(127, 194)
        Me.cbtCancel.Name = "cbtCancel"
        Me.cbtCancel.Size = New System.Drawing.Size(63, 26)
        Me.cbtCancel.TabIndex = 19
        Me.cbtCancel.Text = "Cancel"
        '
        'Calculator
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.cbtCancel
        Me.ClientSize = New System.Drawing.Size(202, 232)
        Me.Controls.Add(Me.cbtCancel)
        Me.Controls.Add(Me.CalcCapture)
        Me.Controls.Add(Me.cbtClear)
        Me.Controls.Add(Me.cbtAdd)
        Me.Controls.Add(Me.cbtEquals)
        Me.Controls.Add(Me.cbtPoint)
        Me.Controls.Add(Me.cbtDigit0)
        Me.Controls.Add(Me.cbtSubtract)
        Me.Controls.Add(Me.cbtDigit3)
        Me.Controls.Add(Me.cbtDigit2)
        Me.Controls.Add(Me.cbtDigit1)
        Me.Controls.Add(Me.cbtMultiply)
        Me.Controls.Add(Me.cbtDigit6)
        Me.Controls.Add(Me.cbtDigit5)
        Me.Controls.Add(Me.cbtDigit4)
        Me.Controls.Add(Me.cbtDivide)
        Me.Controls.Add(Me.cbtDigit9)
        Me.Controls.Add(Me.cbtDigit8)
        Me.Controls.Add(Me.cbtDigit7)
        Me.Controls.Add(Me.txbDisplay)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "Calculator"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Calculator"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txbDisplay As System.Windows.Forms.TextBox
    Friend WithEvents cbtDigit7 As System.Windows.Forms.Button
    Friend WithEvents cbtDigit8 As System.Windows.Forms.Button
    Friend WithEvents cbtDigit9 As System.Windows.Forms.Button
    Friend WithEvents cbtDivide As System.Windows.Forms.Button
    Friend WithEvents cbtDigit4 As System.Windows.Forms.Button
    Friend WithEvents cbtDigit5 As System.Windows.Forms.Button
    Friend WithEvents cbtDigit6 As System.Windows.Forms.Button
    Friend WithEvents cbtMultiply As System.Windows.Forms.Button
    Friend WithEvents cbtDigit1 As System.Windows.Forms.Button
    Friend WithEvents cbtDigit2 As System.Windows.Forms.Button
    Friend WithEvents cbtDigit3 As System.Windows.Forms.Button
    Friend WithEvents cbtSubtract As System.Windows.Forms.Button
    Friend WithEvents cbtDigit0 As System.Windows.Forms.Button
    Friend WithEvents cbtPoint As System.Windows.Forms.Button
    Friend WithEvents cbtEquals As System.Windows.Forms.Button
    Friend WithEvents cbtAdd As System.Windows.Forms.Button
    Friend WithEvents cbtClear As System.Windows.Forms.Button
    Friend WithEvents CalcCapture As System.Windows.Forms.Button
    Friend WithEvents cbtCancel As System.Windows.Forms.Button
End Class
