Partial Class ArchiveRange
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

    Friend WithEvents lblQuestion As System.Windows.Forms.Label
    Friend WithEvents txbDate As System.Windows.Forms.TextBox
    Friend WithEvents cbtOK As System.Windows.Forms.Button
    Friend WithEvents cbtCancel As System.Windows.Forms.Button
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents cbtFilePath As System.Windows.Forms.Button
    Friend WithEvents lblFilePath As System.Windows.Forms.Label
    Friend WithEvents txbFilePath As System.Windows.Forms.TextBox
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents chbRecon As System.Windows.Forms.CheckBox
    Friend WithEvents pbrArchProgress As System.Windows.Forms.ProgressBar
    Friend WithEvents cbtHelp As System.Windows.Forms.Button
    Friend WithEvents lblProgress As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ArchiveRange))
        Me.lblQuestion = New System.Windows.Forms.Label
        Me.txbDate = New System.Windows.Forms.TextBox
        Me.cbtOK = New System.Windows.Forms.Button
        Me.cbtCancel = New System.Windows.Forms.Button
        Me.lblInfo = New System.Windows.Forms.Label
        Me.cbtFilePath = New System.Windows.Forms.Button
        Me.lblFilePath = New System.Windows.Forms.Label
        Me.txbFilePath = New System.Windows.Forms.TextBox
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.chbRecon = New System.Windows.Forms.CheckBox
        Me.pbrArchProgress = New System.Windows.Forms.ProgressBar
        Me.lblProgress = New System.Windows.Forms.Label
        Me.cbtHelp = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblQuestion
        '
        Me.lblQuestion.AutoSize = True
        Me.lblQuestion.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQuestion.Location = New System.Drawing.Point(32, 194)
        Me.lblQuestion.Name = "lblQuestion"
        Me.lblQuestion.Size = New System.Drawing.Size(183, 15)
        Me.lblQuestion.TabIndex = 0
        Me.lblQuestion.Text = "Archive all transactions before ..."
        '
        'txbDate
        '
        Me.txbDate.Location = New System.Drawing.Point(248, 192)
        Me.txbDate.Name = "txbDate"
        Me.txbDate.Size = New System.Drawing.Size(100, 20)
        Me.txbDate.TabIndex = 1
        '
        'cbtOK
        '
        Me.cbtOK.BackColor = System.Drawing.Color.LimeGreen
        Me.cbtOK.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtOK.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtOK.Location = New System.Drawing.Point(90, 328)
        Me.cbtOK.Name = "cbtOK"
        Me.cbtOK.Size = New System.Drawing.Size(75, 23)
        Me.cbtOK.TabIndex = 3
        Me.cbtOK.Text = "OK"
        Me.cbtOK.UseVisualStyleBackColor = False
        '
        'cbtCancel
        '
        Me.cbtCancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cbtCancel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtCancel.Location = New System.Drawing.Point(186, 328)
        Me.cbtCancel.Name = "cbtCancel"
        Me.cbtCancel.Size = New System.Drawing.Size(75, 23)
        Me.cbtCancel.TabIndex = 4
        Me.cbtCancel.Text = "Cancel"
        '
        'lblInfo
        '
        Me.lblInfo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfo.Location = New System.Drawing.Point(24, 16)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(344, 160)
        Me.lblInfo.TabIndex = 4
        Me.lblInfo.Text = "Archiving is used to..."
        '
        'cbtFilePath
        '
        Me.cbtFilePath.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtFilePath.Image = CType(resources.GetObject("cbtFilePath.Image"), System.Drawing.Image)
        Me.cbtFilePath.Location = New System.Drawing.Point(327, 246)
        Me.cbtFilePath.Name = "cbtFilePath"
        Me.cbtFilePath.Size = New System.Drawing.Size(32, 23)
        Me.cbtFilePath.TabIndex = 2
        '
        'lblFilePath
        '
        Me.lblFilePath.AutoSize = True
        Me.lblFilePath.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFilePath.Location = New System.Drawing.Point(32, 230)
        Me.lblFilePath.Name = "lblFilePath"
        Me.lblFilePath.Size = New System.Drawing.Size(131, 15)
        Me.lblFilePath.TabIndex = 47
        Me.lblFilePath.Text = "Location of archive file:"
        '
        'txbFilePath
        '
        Me.txbFilePath.Location = New System.Drawing.Point(32, 248)
        Me.txbFilePath.Name = "txbFilePath"
        Me.txbFilePath.ReadOnly = True
        Me.txbFilePath.Size = New System.Drawing.Size(288, 20)
        Me.txbFilePath.TabIndex = 46
        Me.txbFilePath.TabStop = False
        '
        'chbRecon
        '
        Me.chbRecon.AutoSize = True
        Me.chbRecon.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chbRecon.Location = New System.Drawing.Point(32, 287)
        Me.chbRecon.Name = "chbRecon"
        Me.chbRecon.Size = New System.Drawing.Size(275, 19)
        Me.chbRecon.TabIndex = 48
        Me.chbRecon.TabStop = False
        Me.chbRecon.Text = "Delete reconciliation history prior to this date?"
        '
        'pbrArchProgress
        '
        Me.pbrArchProgress.Location = New System.Drawing.Point(32, 384)
        Me.pbrArchProgress.Name = "pbrArchProgress"
        Me.pbrArchProgress.Size = New System.Drawing.Size(328, 16)
        Me.pbrArchProgress.Step = 1
        Me.pbrArchProgress.TabIndex = 49
        '
        'lblProgress
        '
        Me.lblProgress.AutoSize = True
        Me.lblProgress.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgress.Location = New System.Drawing.Point(32, 366)
        Me.lblProgress.Name = "lblProgress"
        Me.lblProgress.Size = New System.Drawing.Size(100, 15)
        Me.lblProgress.TabIndex = 50
        Me.lblProgress.Text = "Archive Progress"
        '
        'cbtHelp
        '
        Me.cbtHelp.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtHelp.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtHelp.Location = New System.Drawing.Point(285, 328)
        Me.cbtHelp.Name = "cbtHelp"
        Me.cbtHelp.Size = New System.Drawing.Size(75, 23)
        Me.cbtHelp.TabIndex = 5
        Me.cbtHelp.Text = "Help"
        '
        'ArchiveRange
        '
        Me.AcceptButton = Me.cbtOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.cbtCancel
        Me.ClientSize = New System.Drawing.Size(392, 414)
        Me.Controls.Add(Me.cbtHelp)
        Me.Controls.Add(Me.lblProgress)
        Me.Controls.Add(Me.pbrArchProgress)
        Me.Controls.Add(Me.chbRecon)
        Me.Controls.Add(Me.cbtFilePath)
        Me.Controls.Add(Me.lblFilePath)
        Me.Controls.Add(Me.txbFilePath)
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.cbtCancel)
        Me.Controls.Add(Me.cbtOK)
        Me.Controls.Add(Me.txbDate)
        Me.Controls.Add(Me.lblQuestion)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "ArchiveRange"
        Me.ShowInTaskbar = False
        Me.Text = "Archive Range"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
