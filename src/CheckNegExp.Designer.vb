<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CheckNegExp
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CheckNegExp))
        Me.lblMessage = New System.Windows.Forms.Label
        Me.cbtYes = New System.Windows.Forms.Button
        Me.cbtNo = New System.Windows.Forms.Button
        Me.chbDontShow = New System.Windows.Forms.CheckBox
        Me.lblClarification = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lblMessage
        '
        Me.lblMessage.AutoSize = True
        Me.lblMessage.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMessage.Location = New System.Drawing.Point(29, 19)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(109, 16)
        Me.lblMessage.TabIndex = 0
        Me.lblMessage.Text = "Are you sure..."
        '
        'cbtYes
        '
        Me.cbtYes.BackColor = System.Drawing.Color.CornflowerBlue
        Me.cbtYes.DialogResult = System.Windows.Forms.DialogResult.Yes
        Me.cbtYes.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtYes.Location = New System.Drawing.Point(229, 80)
        Me.cbtYes.Name = "cbtYes"
        Me.cbtYes.Size = New System.Drawing.Size(75, 24)
        Me.cbtYes.TabIndex = 1
        Me.cbtYes.Text = "Yes"
        Me.cbtYes.UseVisualStyleBackColor = False
        '
        'cbtNo
        '
        Me.cbtNo.DialogResult = System.Windows.Forms.DialogResult.No
        Me.cbtNo.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtNo.Location = New System.Drawing.Point(328, 80)
        Me.cbtNo.Name = "cbtNo"
        Me.cbtNo.Size = New System.Drawing.Size(75, 24)
        Me.cbtNo.TabIndex = 2
        Me.cbtNo.Text = "No"
        Me.cbtNo.UseVisualStyleBackColor = True
        '
        'chbDontShow
        '
        Me.chbDontShow.AutoSize = True
        Me.chbDontShow.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chbDontShow.Location = New System.Drawing.Point(32, 115)
        Me.chbDontShow.Name = "chbDontShow"
        Me.chbDontShow.Size = New System.Drawing.Size(220, 19)
        Me.chbDontShow.TabIndex = 3
        Me.chbDontShow.Text = "Don't show this message any more"
        Me.chbDontShow.UseVisualStyleBackColor = True
        '
        'lblClarification
        '
        Me.lblClarification.AutoSize = True
        Me.lblClarification.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblClarification.Location = New System.Drawing.Point(53, 48)
        Me.lblClarification.Name = "lblClarification"
        Me.lblClarification.Size = New System.Drawing.Size(91, 15)
        Me.lblClarification.TabIndex = 4
        Me.lblClarification.Text = "For expenses..."
        '
        'CheckNegExp
        '
        Me.AcceptButton = Me.cbtYes
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.cbtNo
        Me.ClientSize = New System.Drawing.Size(448, 139)
        Me.Controls.Add(Me.lblClarification)
        Me.Controls.Add(Me.chbDontShow)
        Me.Controls.Add(Me.cbtNo)
        Me.Controls.Add(Me.cbtYes)
        Me.Controls.Add(Me.lblMessage)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CheckNegExp"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Check negative"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents cbtYes As System.Windows.Forms.Button
    Friend WithEvents cbtNo As System.Windows.Forms.Button
    Friend WithEvents chbDontShow As System.Windows.Forms.CheckBox
    Friend WithEvents lblClarification As System.Windows.Forms.Label
End Class
