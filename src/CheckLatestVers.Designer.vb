<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CheckLatestVers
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CheckLatestVers))
        Me.lblCheck = New System.Windows.Forms.Label()
        Me.cbtCheckNow = New System.Windows.Forms.Button()
        Me.lblReqInt = New System.Windows.Forms.Label()
        Me.cbtAutocheck = New System.Windows.Forms.Button()
        Me.cbtLater = New System.Windows.Forms.Button()
        Me.chbDontAsk = New System.Windows.Forms.CheckBox()
        Me.cbtTomorrow = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblCheck
        '
        Me.lblCheck.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCheck.Location = New System.Drawing.Point(27, 23)
        Me.lblCheck.Name = "lblCheck"
        Me.lblCheck.Size = New System.Drawing.Size(250, 45)
        Me.lblCheck.TabIndex = 0
        Me.lblCheck.Text = "Would you like to check if free upgrades are available?"
        '
        'cbtCheckNow
        '
        Me.cbtCheckNow.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtCheckNow.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtCheckNow.Location = New System.Drawing.Point(30, 127)
        Me.cbtCheckNow.Name = "cbtCheckNow"
        Me.cbtCheckNow.Size = New System.Drawing.Size(221, 24)
        Me.cbtCheckNow.TabIndex = 1
        Me.cbtCheckNow.Text = "Check Now"
        Me.cbtCheckNow.UseVisualStyleBackColor = True
        '
        'lblReqInt
        '
        Me.lblReqInt.AutoSize = True
        Me.lblReqInt.Location = New System.Drawing.Point(45, 65)
        Me.lblReqInt.Name = "lblReqInt"
        Me.lblReqInt.Size = New System.Drawing.Size(168, 15)
        Me.lblReqInt.TabIndex = 2
        Me.lblReqInt.Text = "(requires internet connection)"
        '
        'cbtAutocheck
        '
        Me.cbtAutocheck.BackColor = System.Drawing.Color.CornflowerBlue
        Me.cbtAutocheck.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtAutocheck.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtAutocheck.Location = New System.Drawing.Point(30, 97)
        Me.cbtAutocheck.Name = "cbtAutocheck"
        Me.cbtAutocheck.Size = New System.Drawing.Size(221, 24)
        Me.cbtAutocheck.TabIndex = 0
        Me.cbtAutocheck.Text = "Check automatically every month"
        Me.cbtAutocheck.UseVisualStyleBackColor = False
        '
        'cbtLater
        '
        Me.cbtLater.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtLater.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cbtLater.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtLater.Location = New System.Drawing.Point(30, 187)
        Me.cbtLater.Name = "cbtLater"
        Me.cbtLater.Size = New System.Drawing.Size(221, 24)
        Me.cbtLater.TabIndex = 3
        Me.cbtLater.Text = "No thanks"
        Me.cbtLater.UseVisualStyleBackColor = True
        '
        'chbDontAsk
        '
        Me.chbDontAsk.AutoSize = True
        Me.chbDontAsk.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chbDontAsk.Location = New System.Drawing.Point(36, 217)
        Me.chbDontAsk.Name = "chbDontAsk"
        Me.chbDontAsk.Size = New System.Drawing.Size(196, 18)
        Me.chbDontAsk.TabIndex = 5
        Me.chbDontAsk.TabStop = False
        Me.chbDontAsk.Text = "Don't show this message any more"
        Me.chbDontAsk.UseVisualStyleBackColor = True
        '
        'cbtTomorrow
        '
        Me.cbtTomorrow.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtTomorrow.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtTomorrow.Location = New System.Drawing.Point(30, 157)
        Me.cbtTomorrow.Name = "cbtTomorrow"
        Me.cbtTomorrow.Size = New System.Drawing.Size(221, 24)
        Me.cbtTomorrow.TabIndex = 2
        Me.cbtTomorrow.Text = "Remind me tomorrow"
        Me.cbtTomorrow.UseVisualStyleBackColor = True
        '
        'CheckLatestVers
        '
        Me.AcceptButton = Me.cbtAutocheck
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.CancelButton = Me.cbtLater
        Me.ClientSize = New System.Drawing.Size(294, 253)
        Me.Controls.Add(Me.cbtTomorrow)
        Me.Controls.Add(Me.chbDontAsk)
        Me.Controls.Add(Me.cbtLater)
        Me.Controls.Add(Me.cbtAutocheck)
        Me.Controls.Add(Me.lblReqInt)
        Me.Controls.Add(Me.cbtCheckNow)
        Me.Controls.Add(Me.lblCheck)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CheckLatestVers"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Check for Upgrades?"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblCheck As System.Windows.Forms.Label
    Friend WithEvents cbtCheckNow As System.Windows.Forms.Button
    Friend WithEvents lblReqInt As System.Windows.Forms.Label
    Friend WithEvents cbtAutocheck As System.Windows.Forms.Button
    Friend WithEvents cbtLater As System.Windows.Forms.Button
    Friend WithEvents chbDontAsk As System.Windows.Forms.CheckBox
    Friend WithEvents cbtTomorrow As System.Windows.Forms.Button

End Class
