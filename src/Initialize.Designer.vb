Option Strict Off
Option Explicit On
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Public Class Initialize
	Inherits System.Windows.Forms.Form

	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	Friend WithEvents pnlNavigation As System.Windows.Forms.Panel
	Friend WithEvents cbtPrevious As System.Windows.Forms.Button
	Friend WithEvents cbtNext As System.Windows.Forms.Button
	Friend WithEvents pbrProgress As System.Windows.Forms.ProgressBar
	Friend WithEvents lblProgress As System.Windows.Forms.Label
	Friend WithEvents rtbInstructions As System.Windows.Forms.RichTextBox
	Friend WithEvents cbtHelp As System.Windows.Forms.Button
	Friend WithEvents lblInitIntro As System.Windows.Forms.Label
	Friend WithEvents pnlInstructions As System.Windows.Forms.Panel
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Initialize))
		Me.pnlNavigation = New System.Windows.Forms.Panel
		Me.cbtHelp = New System.Windows.Forms.Button
		Me.cbtNext = New System.Windows.Forms.Button
		Me.cbtPrevious = New System.Windows.Forms.Button
		Me.pbrProgress = New System.Windows.Forms.ProgressBar
		Me.lblProgress = New System.Windows.Forms.Label
		Me.rtbInstructions = New System.Windows.Forms.RichTextBox
		Me.pnlInstructions = New System.Windows.Forms.Panel
		Me.lblInitIntro = New System.Windows.Forms.Label
		Me.pnlNavigation.SuspendLayout()
		Me.pnlInstructions.SuspendLayout()
		Me.SuspendLayout()
		'
		'pnlNavigation
		'
		Me.pnlNavigation.Controls.Add(Me.cbtHelp)
		Me.pnlNavigation.Controls.Add(Me.cbtNext)
		Me.pnlNavigation.Controls.Add(Me.cbtPrevious)
		Me.pnlNavigation.Controls.Add(Me.pbrProgress)
		Me.pnlNavigation.Controls.Add(Me.lblProgress)
		Me.pnlNavigation.Dock = System.Windows.Forms.DockStyle.Bottom
		Me.pnlNavigation.Location = New System.Drawing.Point(0, 525)
		Me.pnlNavigation.Name = "pnlNavigation"
		Me.pnlNavigation.Size = New System.Drawing.Size(794, 56)
		Me.pnlNavigation.TabIndex = 0
		'
		'cbtHelp
		'
		Me.cbtHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cbtHelp.BackColor = System.Drawing.Color.LightSkyBlue
		Me.cbtHelp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
		Me.cbtHelp.Cursor = System.Windows.Forms.Cursors.Hand
		Me.cbtHelp.Font = New System.Drawing.Font("Franklin Gothic Demi", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cbtHelp.Image = CType(resources.GetObject("cbtHelp.Image"), System.Drawing.Image)
		Me.cbtHelp.Location = New System.Drawing.Point(740, 12)
		Me.cbtHelp.Name = "cbtHelp"
		Me.cbtHelp.Size = New System.Drawing.Size(26, 28)
		Me.cbtHelp.TabIndex = 72
		Me.cbtHelp.UseVisualStyleBackColor = False
		'
		'cbtNext
		'
		Me.cbtNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cbtNext.BackColor = System.Drawing.Color.LightGray
		Me.cbtNext.Cursor = System.Windows.Forms.Cursors.Hand
		Me.cbtNext.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cbtNext.Location = New System.Drawing.Point(636, 16)
		Me.cbtNext.Name = "cbtNext"
		Me.cbtNext.Size = New System.Drawing.Size(75, 24)
		Me.cbtNext.TabIndex = 1
		Me.cbtNext.Text = "Next"
		Me.cbtNext.UseVisualStyleBackColor = False
		'
		'cbtPrevious
		'
		Me.cbtPrevious.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cbtPrevious.BackColor = System.Drawing.Color.LightGray
		Me.cbtPrevious.Cursor = System.Windows.Forms.Cursors.Hand
		Me.cbtPrevious.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cbtPrevious.Location = New System.Drawing.Point(540, 16)
		Me.cbtPrevious.Name = "cbtPrevious"
		Me.cbtPrevious.Size = New System.Drawing.Size(75, 24)
		Me.cbtPrevious.TabIndex = 0
		Me.cbtPrevious.Text = "Previous"
		Me.cbtPrevious.UseVisualStyleBackColor = False
		'
		'pbrProgress
		'
		Me.pbrProgress.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.pbrProgress.Location = New System.Drawing.Point(48, 24)
		Me.pbrProgress.Maximum = 90
		Me.pbrProgress.Name = "pbrProgress"
		Me.pbrProgress.Size = New System.Drawing.Size(420, 16)
		Me.pbrProgress.TabIndex = 2
		'
		'lblProgress
		'
		Me.lblProgress.AutoSize = True
		Me.lblProgress.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblProgress.Location = New System.Drawing.Point(48, 8)
		Me.lblProgress.Name = "lblProgress"
		Me.lblProgress.Size = New System.Drawing.Size(58, 15)
		Me.lblProgress.TabIndex = 3
		Me.lblProgress.Text = "Progress"
		'
		'rtbInstructions
		'
		Me.rtbInstructions.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
					Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.rtbInstructions.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.rtbInstructions.Location = New System.Drawing.Point(8, 8)
		Me.rtbInstructions.Name = "rtbInstructions"
		Me.rtbInstructions.ReadOnly = True
		Me.rtbInstructions.Size = New System.Drawing.Size(216, 511)
		Me.rtbInstructions.TabIndex = 2
		Me.rtbInstructions.Text = "Instruction Panel"
		'
		'pnlInstructions
		'
		Me.pnlInstructions.BackColor = System.Drawing.SystemColors.Control
		Me.pnlInstructions.Controls.Add(Me.rtbInstructions)
		Me.pnlInstructions.Dock = System.Windows.Forms.DockStyle.Left
		Me.pnlInstructions.Location = New System.Drawing.Point(0, 0)
		Me.pnlInstructions.Name = "pnlInstructions"
		Me.pnlInstructions.Size = New System.Drawing.Size(232, 525)
		Me.pnlInstructions.TabIndex = 4
		'
		'lblInitIntro
		'
		Me.lblInitIntro.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.lblInitIntro.BackColor = System.Drawing.Color.Transparent
		Me.lblInitIntro.Font = New System.Drawing.Font("Arial", 72.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblInitIntro.ForeColor = System.Drawing.Color.Cyan
		Me.lblInitIntro.Location = New System.Drawing.Point(289, 94)
		Me.lblInitIntro.Name = "lblInitIntro"
		Me.lblInitIntro.Size = New System.Drawing.Size(448, 332)
		Me.lblInitIntro.TabIndex = 6
		Me.lblInitIntro.Text = "Initialize a New Budget"
		Me.lblInitIntro.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Initialize
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(794, 581)
		Me.Controls.Add(Me.pnlInstructions)
		Me.Controls.Add(Me.pnlNavigation)
		Me.Controls.Add(Me.lblInitIntro)
		Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.IsMdiContainer = True
		Me.MaximizeBox = False
		Me.Name = "Initialize"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Initialization"
		Me.pnlNavigation.ResumeLayout(False)
		Me.pnlNavigation.PerformLayout()
		Me.pnlInstructions.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub

End Class
