<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Intro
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Intro))
        Me.pcbLogo = New System.Windows.Forms.PictureBox
        Me.cbtProcess = New System.Windows.Forms.Button
        Me.cbtContinue = New System.Windows.Forms.Button
        Me.lblWelcome = New System.Windows.Forms.Label
        Me.lblpersbudgeting = New System.Windows.Forms.Label
        Me.lbl3dims = New System.Windows.Forms.Label
        Me.chbDontShow = New System.Windows.Forms.CheckBox
        Me.cbtManual = New System.Windows.Forms.Button
        Me.cbtFAQs = New System.Windows.Forms.Button
        Me.lblHelp = New System.Windows.Forms.Label
        Me.pnlInfo = New System.Windows.Forms.Panel
        Me.lblLink = New System.Windows.Forms.Label
        Me.cbtPrevTip = New System.Windows.Forms.Button
        Me.cbtNextTip = New System.Windows.Forms.Button
        Me.lblTip = New System.Windows.Forms.Label
        CType(Me.pcbLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlInfo.SuspendLayout()
        Me.SuspendLayout()
        '
        'pcbLogo
        '
        Me.pcbLogo.Image = CType(resources.GetObject("pcbLogo.Image"), System.Drawing.Image)
        Me.pcbLogo.Location = New System.Drawing.Point(12, 13)
        Me.pcbLogo.Name = "pcbLogo"
        Me.pcbLogo.Size = New System.Drawing.Size(86, 283)
        Me.pcbLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pcbLogo.TabIndex = 6
        Me.pcbLogo.TabStop = False
        '
        'cbtProcess
        '
        Me.cbtProcess.BackColor = System.Drawing.Color.LimeGreen
        Me.cbtProcess.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtProcess.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtProcess.Location = New System.Drawing.Point(424, 168)
        Me.cbtProcess.Name = "cbtProcess"
        Me.cbtProcess.Size = New System.Drawing.Size(136, 24)
        Me.cbtProcess.TabIndex = 1
        Me.cbtProcess.Text = "View Process"
        Me.cbtProcess.UseVisualStyleBackColor = False
        '
        'cbtContinue
        '
        Me.cbtContinue.BackColor = System.Drawing.Color.CornflowerBlue
        Me.cbtContinue.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtContinue.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtContinue.Location = New System.Drawing.Point(424, 273)
        Me.cbtContinue.Name = "cbtContinue"
        Me.cbtContinue.Size = New System.Drawing.Size(136, 24)
        Me.cbtContinue.TabIndex = 4
        Me.cbtContinue.Text = "Continue"
        Me.cbtContinue.UseVisualStyleBackColor = False
        '
        'lblWelcome
        '
        Me.lblWelcome.AutoSize = True
        Me.lblWelcome.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWelcome.Location = New System.Drawing.Point(114, 23)
        Me.lblWelcome.Name = "lblWelcome"
        Me.lblWelcome.Size = New System.Drawing.Size(249, 24)
        Me.lblWelcome.TabIndex = 14
        Me.lblWelcome.Text = "Welcome to 3D Budget!"
        '
        'lblpersbudgeting
        '
        Me.lblpersbudgeting.BackColor = System.Drawing.Color.LemonChiffon
        Me.lblpersbudgeting.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpersbudgeting.Location = New System.Drawing.Point(9, 7)
        Me.lblpersbudgeting.Name = "lblpersbudgeting"
        Me.lblpersbudgeting.Size = New System.Drawing.Size(445, 18)
        Me.lblpersbudgeting.TabIndex = 15
        Me.lblpersbudgeting.Text = "Personal budgeting software for honest budgeting."
        '
        'lbl3dims
        '
        Me.lbl3dims.BackColor = System.Drawing.Color.LemonChiffon
        Me.lbl3dims.ForeColor = System.Drawing.Color.Blue
        Me.lbl3dims.Location = New System.Drawing.Point(9, 30)
        Me.lbl3dims.Name = "lbl3dims"
        Me.lbl3dims.Size = New System.Drawing.Size(445, 70)
        Me.lbl3dims.TabIndex = 16
        Me.lbl3dims.Text = resources.GetString("lbl3dims.Text")
        '
        'chbDontShow
        '
        Me.chbDontShow.AutoSize = True
        Me.chbDontShow.Location = New System.Drawing.Point(118, 277)
        Me.chbDontShow.Name = "chbDontShow"
        Me.chbDontShow.Size = New System.Drawing.Size(164, 19)
        Me.chbDontShow.TabIndex = 7
        Me.chbDontShow.TabStop = False
        Me.chbDontShow.Text = "Don't show tips at startup"
        Me.chbDontShow.UseVisualStyleBackColor = True
        '
        'cbtManual
        '
        Me.cbtManual.BackColor = System.Drawing.Color.LimeGreen
        Me.cbtManual.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtManual.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtManual.Location = New System.Drawing.Point(424, 203)
        Me.cbtManual.Name = "cbtManual"
        Me.cbtManual.Size = New System.Drawing.Size(136, 24)
        Me.cbtManual.TabIndex = 2
        Me.cbtManual.Text = "View User Manual"
        Me.cbtManual.UseVisualStyleBackColor = False
        '
        'cbtFAQs
        '
        Me.cbtFAQs.BackColor = System.Drawing.Color.LimeGreen
        Me.cbtFAQs.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtFAQs.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtFAQs.Location = New System.Drawing.Point(424, 238)
        Me.cbtFAQs.Name = "cbtFAQs"
        Me.cbtFAQs.Size = New System.Drawing.Size(136, 24)
        Me.cbtFAQs.TabIndex = 3
        Me.cbtFAQs.Text = "View FAQs"
        Me.cbtFAQs.UseVisualStyleBackColor = False
        '
        'lblHelp
        '
        Me.lblHelp.Location = New System.Drawing.Point(115, 165)
        Me.lblHelp.Name = "lblHelp"
        Me.lblHelp.Size = New System.Drawing.Size(287, 97)
        Me.lblHelp.TabIndex = 20
        Me.lblHelp.Text = resources.GetString("lblHelp.Text")
        '
        'pnlInfo
        '
        Me.pnlInfo.BackColor = System.Drawing.Color.LemonChiffon
        Me.pnlInfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlInfo.Controls.Add(Me.lbl3dims)
        Me.pnlInfo.Controls.Add(Me.lblpersbudgeting)
        Me.pnlInfo.Location = New System.Drawing.Point(105, 53)
        Me.pnlInfo.Name = "pnlInfo"
        Me.pnlInfo.Size = New System.Drawing.Size(466, 102)
        Me.pnlInfo.TabIndex = 21
        '
        'lblLink
        '
        Me.lblLink.AutoSize = True
        Me.lblLink.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblLink.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLink.ForeColor = System.Drawing.Color.Blue
        Me.lblLink.Location = New System.Drawing.Point(136, 252)
        Me.lblLink.Name = "lblLink"
        Me.lblLink.Size = New System.Drawing.Size(223, 15)
        Me.lblLink.TabIndex = 22
        Me.lblLink.Text = "http://www.homeledger.example/support.shtml"
        '
        'cbtPrevTip
        '
        Me.cbtPrevTip.BackColor = System.Drawing.SystemColors.Control
        Me.cbtPrevTip.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtPrevTip.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtPrevTip.Image = CType(resources.GetObject("cbtPrevTip.Image"), System.Drawing.Image)
        Me.cbtPrevTip.Location = New System.Drawing.Point(321, 275)
        Me.cbtPrevTip.Name = "cbtPrevTip"
        Me.cbtPrevTip.Size = New System.Drawing.Size(27, 22)
        Me.cbtPrevTip.TabIndex = 5
        Me.cbtPrevTip.TabStop = False
        Me.cbtPrevTip.UseVisualStyleBackColor = False
        '
        'cbtNextTip
        '
        Me.cbtNextTip.BackColor = System.Drawing.SystemColors.Control
        Me.cbtNextTip.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtNextTip.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtNextTip.Image = CType(resources.GetObject("cbtNextTip.Image"), System.Drawing.Image)
        Me.cbtNextTip.Location = New System.Drawing.Point(355, 275)
        Me.cbtNextTip.Name = "cbtNextTip"
        Me.cbtNextTip.Size = New System.Drawing.Size(27, 22)
        Me.cbtNextTip.TabIndex = 6
        Me.cbtNextTip.TabStop = False
        Me.cbtNextTip.UseVisualStyleBackColor = False
        '
        'lblTip
        '
        Me.lblTip.AutoSize = True
        Me.lblTip.Font = New System.Drawing.Font("Arial", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTip.ForeColor = System.Drawing.Color.Blue
        Me.lblTip.Location = New System.Drawing.Point(115, 165)
        Me.lblTip.Name = "lblTip"
        Me.lblTip.Size = New System.Drawing.Size(137, 18)
        Me.lblTip.TabIndex = 23
        Me.lblTip.Text = "TIP OF THE DAY:"
        Me.lblTip.Visible = False
        '
        'Intro
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.LightYellow
        Me.ClientSize = New System.Drawing.Size(582, 309)
        Me.Controls.Add(Me.cbtNextTip)
        Me.Controls.Add(Me.cbtPrevTip)
        Me.Controls.Add(Me.cbtFAQs)
        Me.Controls.Add(Me.cbtManual)
        Me.Controls.Add(Me.chbDontShow)
        Me.Controls.Add(Me.cbtProcess)
        Me.Controls.Add(Me.cbtContinue)
        Me.Controls.Add(Me.lblLink)
        Me.Controls.Add(Me.lblHelp)
        Me.Controls.Add(Me.lblWelcome)
        Me.Controls.Add(Me.pcbLogo)
        Me.Controls.Add(Me.pnlInfo)
        Me.Controls.Add(Me.lblTip)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Intro"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Welcome"
        CType(Me.pcbLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlInfo.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pcbLogo As System.Windows.Forms.PictureBox
    Friend WithEvents cbtProcess As System.Windows.Forms.Button
    Friend WithEvents cbtContinue As System.Windows.Forms.Button
    Friend WithEvents lblWelcome As System.Windows.Forms.Label
    Friend WithEvents lblpersbudgeting As System.Windows.Forms.Label
    Friend WithEvents lbl3dims As System.Windows.Forms.Label
    Friend WithEvents chbDontShow As System.Windows.Forms.CheckBox
    Friend WithEvents cbtManual As System.Windows.Forms.Button
    Friend WithEvents cbtFAQs As System.Windows.Forms.Button
    Friend WithEvents lblHelp As System.Windows.Forms.Label
    Friend WithEvents pnlInfo As System.Windows.Forms.Panel
    Friend WithEvents lblLink As System.Windows.Forms.Label
    Friend WithEvents cbtPrevTip As System.Windows.Forms.Button
    Friend WithEvents cbtNextTip As System.Windows.Forms.Button
    Friend WithEvents lblTip As System.Windows.Forms.Label
End Class
