<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Donate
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Donate))
        Me.cbtLater = New System.Windows.Forms.Button
        Me.cbtNo = New System.Windows.Forms.Button
        Me.lblReqInt = New System.Windows.Forms.Label
        Me.cbtDonateNow = New System.Windows.Forms.Button
        Me.lblCheck = New System.Windows.Forms.Label
        Me.cbtAlready = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'cbtLater
        '
        Me.cbtLater.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtLater.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtLater.Location = New System.Drawing.Point(23, 183)
        Me.cbtLater.Name = "cbtLater"
        Me.cbtLater.Size = New System.Drawing.Size(221, 24)
        Me.cbtLater.TabIndex = 3
        Me.cbtLater.Text = "Remind me later"
        Me.cbtLater.UseVisualStyleBackColor = True
        '
        'cbtNo
        '
        Me.cbtNo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtNo.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cbtNo.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtNo.Location = New System.Drawing.Point(23, 213)
        Me.cbtNo.Name = "cbtNo"
        Me.cbtNo.Size = New System.Drawing.Size(221, 24)
        Me.cbtNo.TabIndex = 4
        Me.cbtNo.Text = "No thanks"
        Me.cbtNo.UseVisualStyleBackColor = True
        '
        'lblReqInt
        '
        Me.lblReqInt.AutoSize = True
        Me.lblReqInt.Location = New System.Drawing.Point(42, 90)
        Me.lblReqInt.Name = "lblReqInt"
        Me.lblReqInt.Size = New System.Drawing.Size(168, 15)
        Me.lblReqInt.TabIndex = 9
        Me.lblReqInt.Text = "(requires internet connection)"
        '
        'cbtDonateNow
        '
        Me.cbtDonateNow.BackColor = System.Drawing.Color.CornflowerBlue
        Me.cbtDonateNow.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtDonateNow.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtDonateNow.Location = New System.Drawing.Point(23, 123)
        Me.cbtDonateNow.Name = "cbtDonateNow"
        Me.cbtDonateNow.Size = New System.Drawing.Size(221, 24)
        Me.cbtDonateNow.TabIndex = 1
        Me.cbtDonateNow.Text = "Donate Now"
        Me.cbtDonateNow.UseVisualStyleBackColor = False
        '
        'lblCheck
        '
        Me.lblCheck.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCheck.Location = New System.Drawing.Point(20, 19)
        Me.lblCheck.Name = "lblCheck"
        Me.lblCheck.Size = New System.Drawing.Size(250, 71)
        Me.lblCheck.TabIndex = 6
        Me.lblCheck.Text = "It's nice to see that you're still using 3D Budget.  Would you like to make a vol" & _
            "untary donation?"
        '
        'cbtAlready
        '
        Me.cbtAlready.BackColor = System.Drawing.Color.LimeGreen
        Me.cbtAlready.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtAlready.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtAlready.Location = New System.Drawing.Point(23, 153)
        Me.cbtAlready.Name = "cbtAlready"
        Me.cbtAlready.Size = New System.Drawing.Size(221, 24)
        Me.cbtAlready.TabIndex = 2
        Me.cbtAlready.Text = "Already Donated"
        Me.cbtAlready.UseVisualStyleBackColor = False
        '
        'Donate
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.ClientSize = New System.Drawing.Size(287, 255)
        Me.Controls.Add(Me.cbtAlready)
        Me.Controls.Add(Me.cbtLater)
        Me.Controls.Add(Me.cbtNo)
        Me.Controls.Add(Me.lblReqInt)
        Me.Controls.Add(Me.cbtDonateNow)
        Me.Controls.Add(Me.lblCheck)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Donate"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Donations are welcome"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cbtLater As System.Windows.Forms.Button
    Friend WithEvents cbtNo As System.Windows.Forms.Button
    Friend WithEvents lblReqInt As System.Windows.Forms.Label
    Friend WithEvents cbtDonateNow As System.Windows.Forms.Button
    Friend WithEvents lblCheck As System.Windows.Forms.Label
    Friend WithEvents cbtAlready As System.Windows.Forms.Button
End Class
