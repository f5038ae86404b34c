<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReconMain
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ReconMain))
        Me.cbtUsrManual = New System.Windows.Forms.Button()
        Me.lbl4 = New System.Windows.Forms.Label()
        Me.lbl2 = New System.Windows.Forms.Label()
        Me.lbl3 = New System.Windows.Forms.Label()
        Me.lbl1 = New System.Windows.Forms.Label()
        Me.cbtInstructions = New System.Windows.Forms.Button()
        Me.cbtRefresh = New System.Windows.Forms.Button()
        Me.cbtDtUnbExp = New System.Windows.Forms.Button()
        Me.cbtDtUnbInc = New System.Windows.Forms.Button()
        Me.rtbInfo = New System.Windows.Forms.RichTextBox()
        Me.cbtSave = New System.Windows.Forms.Button()
        Me.lblSign10 = New System.Windows.Forms.Label()
        Me.txbMissed = New System.Windows.Forms.TextBox()
        Me.txbLastFree = New System.Windows.Forms.TextBox()
        Me.txbNewUnbudExp = New System.Windows.Forms.TextBox()
        Me.txbNewUnbudInc = New System.Windows.Forms.TextBox()
        Me.txbFree = New System.Windows.Forms.TextBox()
        Me.lblMissedExp = New System.Windows.Forms.Label()
        Me.lblLastFree = New System.Windows.Forms.Label()
        Me.lblNewUnbudExp = New System.Windows.Forms.Label()
        Me.lblNewUnbudInc = New System.Windows.Forms.Label()
        Me.lblFree = New System.Windows.Forms.Label()
        Me.cbtPrevious = New System.Windows.Forms.Button()
        Me.cbtHideHelp = New System.Windows.Forms.Button()
        Me.lblSign12 = New System.Windows.Forms.Label()
        Me.lblSign13 = New System.Windows.Forms.Label()
        Me.lblSign14 = New System.Windows.Forms.Label()
        Me.splMain = New System.Windows.Forms.SplitContainer()
        Me.lblHelp = New System.Windows.Forms.Label()
        Me.cbtShowHelp = New System.Windows.Forms.Button()
        Me.cbtDtFreeAssets = New System.Windows.Forms.Button()
        Me.cbtDtLastFree = New System.Windows.Forms.Button()
        Me.lblFirstRecon = New System.Windows.Forms.Label()
        Me.cbtAdjust = New System.Windows.Forms.Button()
        Me.splMain.Panel1.SuspendLayout()
        Me.splMain.Panel2.SuspendLayout()
        Me.splMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'cbtUsrManual
        '
        Me.cbtUsrManual.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cbtUsrManual.AutoSize = True
        Me.cbtUsrManual.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.cbtUsrManual.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtUsrManual.FlatAppearance.BorderSize = 0
        Me.cbtUsrManual.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.Control
        Me.cbtUsrManual.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbtUsrManual.Font = New System.Drawing.Font("Franklin Gothic Demi", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtUsrManual.ForeColor = System.Drawing.Color.Blue
        Me.cbtUsrManual.Image = CType(resources.GetObject("cbtUsrManual.Image"), System.Drawing.Image)
        Me.cbtUsrManual.Location = New System.Drawing.Point(12, 314)
        Me.cbtUsrManual.Name = "cbtUsrManual"
        Me.cbtUsrManual.Size = New System.Drawing.Size(26, 26)
        Me.cbtUsrManual.TabIndex = 207
        Me.cbtUsrManual.TabStop = False
        Me.cbtUsrManual.UseVisualStyleBackColor = True
        '
        'lbl4
        '
        Me.lbl4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lbl4.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl4.ForeColor = System.Drawing.Color.Blue
        Me.lbl4.Location = New System.Drawing.Point(27, 229)
        Me.lbl4.Name = "lbl4"
        Me.lbl4.Size = New System.Drawing.Size(16, 20)
        Me.lbl4.TabIndex = 205
        Me.lbl4.Text = "4"
        Me.lbl4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl2
        '
        Me.lbl2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lbl2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl2.ForeColor = System.Drawing.Color.Blue
        Me.lbl2.Location = New System.Drawing.Point(27, 137)
        Me.lbl2.Name = "lbl2"
        Me.lbl2.Size = New System.Drawing.Size(16, 20)
        Me.lbl2.TabIndex = 204
        Me.lbl2.Text = "2"
        Me.lbl2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl3
        '
        Me.lbl3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lbl3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl3.ForeColor = System.Drawing.Color.Blue
        Me.lbl3.Location = New System.Drawing.Point(27, 167)
        Me.lbl3.Name = "lbl3"
        Me.lbl3.Size = New System.Drawing.Size(16, 20)
        Me.lbl3.TabIndex = 203
        Me.lbl3.Text = "3"
        Me.lbl3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl1
        '
        Me.lbl1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lbl1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl1.ForeColor = System.Drawing.Color.Blue
        Me.lbl1.Location = New System.Drawing.Point(27, 107)
        Me.lbl1.Name = "lbl1"
        Me.lbl1.Size = New System.Drawing.Size(16, 20)
        Me.lbl1.TabIndex = 202
        Me.lbl1.Text = "1"
        Me.lbl1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbtInstructions
        '
        Me.cbtInstructions.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbtInstructions.AutoEllipsis = True
        Me.cbtInstructions.BackColor = System.Drawing.Color.Yellow
        Me.cbtInstructions.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtInstructions.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtInstructions.ForeColor = System.Drawing.Color.Blue
        Me.cbtInstructions.Location = New System.Drawing.Point(63, 317)
        Me.cbtInstructions.Name = "cbtInstructions"
        Me.cbtInstructions.Size = New System.Drawing.Size(214, 24)
        Me.cbtInstructions.TabIndex = 6
        Me.cbtInstructions.Text = "View Instructions"
        Me.cbtInstructions.UseVisualStyleBackColor = False
        '
        'cbtRefresh
        '
        Me.cbtRefresh.BackColor = System.Drawing.SystemColors.ControlDark
        Me.cbtRefresh.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtRefresh.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtRefresh.Location = New System.Drawing.Point(184, 292)
        Me.cbtRefresh.Name = "cbtRefresh"
        Me.cbtRefresh.Size = New System.Drawing.Size(96, 24)
        Me.cbtRefresh.TabIndex = 3
        Me.cbtRefresh.Text = "Refresh"
        Me.cbtRefresh.UseVisualStyleBackColor = False
        '
        'cbtDtUnbExp
        '
        Me.cbtDtUnbExp.BackColor = System.Drawing.Color.CornflowerBlue
        Me.cbtDtUnbExp.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtDtUnbExp.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtDtUnbExp.Location = New System.Drawing.Point(390, 141)
        Me.cbtDtUnbExp.Name = "cbtDtUnbExp"
        Me.cbtDtUnbExp.Size = New System.Drawing.Size(48, 18)
        Me.cbtDtUnbExp.TabIndex = 193
        Me.cbtDtUnbExp.TabStop = False
        Me.cbtDtUnbExp.Text = "Details"
        Me.cbtDtUnbExp.UseVisualStyleBackColor = False
        '
        'cbtDtUnbInc
        '
        Me.cbtDtUnbInc.BackColor = System.Drawing.Color.CornflowerBlue
        Me.cbtDtUnbInc.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtDtUnbInc.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtDtUnbInc.Location = New System.Drawing.Point(390, 171)
        Me.cbtDtUnbInc.Name = "cbtDtUnbInc"
        Me.cbtDtUnbInc.Size = New System.Drawing.Size(48, 18)
        Me.cbtDtUnbInc.TabIndex = 192
        Me.cbtDtUnbInc.TabStop = False
        Me.cbtDtUnbInc.Text = "Details"
        Me.cbtDtUnbInc.UseVisualStyleBackColor = False
        '
        'rtbInfo
        '
        Me.rtbInfo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rtbInfo.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.rtbInfo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtbInfo.Location = New System.Drawing.Point(12, 31)
        Me.rtbInfo.Name = "rtbInfo"
        Me.rtbInfo.ReadOnly = True
        Me.rtbInfo.Size = New System.Drawing.Size(313, 280)
        Me.rtbInfo.TabIndex = 189
        Me.rtbInfo.TabStop = False
        Me.rtbInfo.Text = "Click any cell to see an explanation."
        '
        'cbtSave
        '
        Me.cbtSave.BackColor = System.Drawing.Color.LimeGreen
        Me.cbtSave.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtSave.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtSave.Location = New System.Drawing.Point(309, 292)
        Me.cbtSave.Name = "cbtSave"
        Me.cbtSave.Size = New System.Drawing.Size(96, 24)
        Me.cbtSave.TabIndex = 4
        Me.cbtSave.Text = "Save"
        Me.cbtSave.UseVisualStyleBackColor = False
        '
        'lblSign10
        '
        Me.lblSign10.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSign10.Location = New System.Drawing.Point(237, 226)
        Me.lblSign10.Name = "lblSign10"
        Me.lblSign10.Size = New System.Drawing.Size(24, 26)
        Me.lblSign10.TabIndex = 180
        Me.lblSign10.Text = "="
        Me.lblSign10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txbMissed
        '
        Me.txbMissed.BackColor = System.Drawing.Color.Khaki
        Me.txbMissed.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txbMissed.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txbMissed.Location = New System.Drawing.Point(269, 108)
        Me.txbMissed.Name = "txbMissed"
        Me.txbMissed.ReadOnly = True
        Me.txbMissed.Size = New System.Drawing.Size(112, 23)
        Me.txbMissed.TabIndex = 170
        Me.txbMissed.TabStop = False
        Me.txbMissed.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txbLastFree
        '
        Me.txbLastFree.BackColor = System.Drawing.SystemColors.Control
        Me.txbLastFree.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txbLastFree.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txbLastFree.Location = New System.Drawing.Point(269, 46)
        Me.txbLastFree.Name = "txbLastFree"
        Me.txbLastFree.ReadOnly = True
        Me.txbLastFree.Size = New System.Drawing.Size(112, 23)
        Me.txbLastFree.TabIndex = 169
        Me.txbLastFree.TabStop = False
        Me.txbLastFree.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txbNewUnbudExp
        '
        Me.txbNewUnbudExp.BackColor = System.Drawing.Color.Khaki
        Me.txbNewUnbudExp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txbNewUnbudExp.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txbNewUnbudExp.Location = New System.Drawing.Point(269, 138)
        Me.txbNewUnbudExp.Name = "txbNewUnbudExp"
        Me.txbNewUnbudExp.ReadOnly = True
        Me.txbNewUnbudExp.Size = New System.Drawing.Size(112, 23)
        Me.txbNewUnbudExp.TabIndex = 167
        Me.txbNewUnbudExp.TabStop = False
        Me.txbNewUnbudExp.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txbNewUnbudInc
        '
        Me.txbNewUnbudInc.BackColor = System.Drawing.Color.Khaki
        Me.txbNewUnbudInc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txbNewUnbudInc.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txbNewUnbudInc.Location = New System.Drawing.Point(269, 168)
        Me.txbNewUnbudInc.Name = "txbNewUnbudInc"
        Me.txbNewUnbudInc.ReadOnly = True
        Me.txbNewUnbudInc.Size = New System.Drawing.Size(112, 23)
        Me.txbNewUnbudInc.TabIndex = 166
        Me.txbNewUnbudInc.TabStop = False
        Me.txbNewUnbudInc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txbFree
        '
        Me.txbFree.BackColor = System.Drawing.Color.LightGray
        Me.txbFree.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txbFree.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txbFree.Location = New System.Drawing.Point(269, 229)
        Me.txbFree.Name = "txbFree"
        Me.txbFree.ReadOnly = True
        Me.txbFree.Size = New System.Drawing.Size(112, 24)
        Me.txbFree.TabIndex = 165
        Me.txbFree.TabStop = False
        Me.txbFree.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblMissedExp
        '
        Me.lblMissedExp.AutoSize = True
        Me.lblMissedExp.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMissedExp.Location = New System.Drawing.Point(49, 111)
        Me.lblMissedExp.Name = "lblMissedExp"
        Me.lblMissedExp.Size = New System.Drawing.Size(139, 15)
        Me.lblMissedExp.TabIndex = 162
        Me.lblMissedExp.Text = "Missed Cash Expenses"
        Me.lblMissedExp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLastFree
        '
        Me.lblLastFree.AutoSize = True
        Me.lblLastFree.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLastFree.Location = New System.Drawing.Point(49, 49)
        Me.lblLastFree.Name = "lblLastFree"
        Me.lblLastFree.Size = New System.Drawing.Size(136, 15)
        Me.lblLastFree.TabIndex = 161
        Me.lblLastFree.Text = "Last Saved Free Assets"
        Me.lblLastFree.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblNewUnbudExp
        '
        Me.lblNewUnbudExp.AutoSize = True
        Me.lblNewUnbudExp.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNewUnbudExp.Location = New System.Drawing.Point(49, 141)
        Me.lblNewUnbudExp.Name = "lblNewUnbudExp"
        Me.lblNewUnbudExp.Size = New System.Drawing.Size(162, 15)
        Me.lblNewUnbudExp.TabIndex = 159
        Me.lblNewUnbudExp.Text = "New Unbudgeted Expenses"
        Me.lblNewUnbudExp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblNewUnbudInc
        '
        Me.lblNewUnbudInc.AutoSize = True
        Me.lblNewUnbudInc.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNewUnbudInc.Location = New System.Drawing.Point(49, 171)
        Me.lblNewUnbudInc.Name = "lblNewUnbudInc"
        Me.lblNewUnbudInc.Size = New System.Drawing.Size(148, 15)
        Me.lblNewUnbudInc.TabIndex = 158
        Me.lblNewUnbudInc.Text = "New Unbudgeted Income"
        Me.lblNewUnbudInc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFree
        '
        Me.lblFree.AutoSize = True
        Me.lblFree.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFree.Location = New System.Drawing.Point(49, 231)
        Me.lblFree.Name = "lblFree"
        Me.lblFree.Size = New System.Drawing.Size(91, 18)
        Me.lblFree.TabIndex = 157
        Me.lblFree.Text = "Free Assets"
        Me.lblFree.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cbtPrevious
        '
        Me.cbtPrevious.BackColor = System.Drawing.SystemColors.ControlDark
        Me.cbtPrevious.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtPrevious.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtPrevious.Location = New System.Drawing.Point(59, 292)
        Me.cbtPrevious.Name = "cbtPrevious"
        Me.cbtPrevious.Size = New System.Drawing.Size(96, 24)
        Me.cbtPrevious.TabIndex = 2
        Me.cbtPrevious.Text = "Back"
        Me.cbtPrevious.UseVisualStyleBackColor = False
        '
        'cbtHideHelp
        '
        Me.cbtHideHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbtHideHelp.BackgroundImage = CType(resources.GetObject("cbtHideHelp.BackgroundImage"), System.Drawing.Image)
        Me.cbtHideHelp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cbtHideHelp.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtHideHelp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbtHideHelp.Location = New System.Drawing.Point(322, 0)
        Me.cbtHideHelp.Margin = New System.Windows.Forms.Padding(0)
        Me.cbtHideHelp.Name = "cbtHideHelp"
        Me.cbtHideHelp.Size = New System.Drawing.Size(16, 16)
        Me.cbtHideHelp.TabIndex = 211
        Me.cbtHideHelp.TabStop = False
        Me.cbtHideHelp.UseVisualStyleBackColor = True
        '
        'lblSign12
        '
        Me.lblSign12.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSign12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSign12.Location = New System.Drawing.Point(237, 104)
        Me.lblSign12.Name = "lblSign12"
        Me.lblSign12.Size = New System.Drawing.Size(24, 26)
        Me.lblSign12.TabIndex = 213
        Me.lblSign12.Text = "-"
        Me.lblSign12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSign13
        '
        Me.lblSign13.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSign13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSign13.Location = New System.Drawing.Point(237, 134)
        Me.lblSign13.Name = "lblSign13"
        Me.lblSign13.Size = New System.Drawing.Size(24, 26)
        Me.lblSign13.TabIndex = 214
        Me.lblSign13.Text = "-"
        Me.lblSign13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSign14
        '
        Me.lblSign14.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSign14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSign14.Location = New System.Drawing.Point(237, 164)
        Me.lblSign14.Name = "lblSign14"
        Me.lblSign14.Size = New System.Drawing.Size(24, 26)
        Me.lblSign14.TabIndex = 215
        Me.lblSign14.Text = "+"
        Me.lblSign14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'splMain
        '
        Me.splMain.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.splMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splMain.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.splMain.IsSplitterFixed = True
        Me.splMain.Location = New System.Drawing.Point(0, 0)
        Me.splMain.Name = "splMain"
        '
        'splMain.Panel1
        '
        Me.splMain.Panel1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.splMain.Panel1.Controls.Add(Me.lblHelp)
        Me.splMain.Panel1.Controls.Add(Me.cbtUsrManual)
        Me.splMain.Panel1.Controls.Add(Me.cbtHideHelp)
        Me.splMain.Panel1.Controls.Add(Me.cbtInstructions)
        Me.splMain.Panel1.Controls.Add(Me.rtbInfo)
        '
        'splMain.Panel2
        '
        Me.splMain.Panel2.AutoScroll = True
        Me.splMain.Panel2.AutoScrollMargin = New System.Drawing.Size(15, 20)
        Me.splMain.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.splMain.Panel2.Controls.Add(Me.cbtShowHelp)
        Me.splMain.Panel2.Controls.Add(Me.cbtDtFreeAssets)
        Me.splMain.Panel2.Controls.Add(Me.lblLastFree)
        Me.splMain.Panel2.Controls.Add(Me.cbtDtLastFree)
        Me.splMain.Panel2.Controls.Add(Me.lblSign10)
        Me.splMain.Panel2.Controls.Add(Me.lblSign14)
        Me.splMain.Panel2.Controls.Add(Me.txbMissed)
        Me.splMain.Panel2.Controls.Add(Me.lblSign13)
        Me.splMain.Panel2.Controls.Add(Me.txbLastFree)
        Me.splMain.Panel2.Controls.Add(Me.lblSign12)
        Me.splMain.Panel2.Controls.Add(Me.cbtSave)
        Me.splMain.Panel2.Controls.Add(Me.txbNewUnbudExp)
        Me.splMain.Panel2.Controls.Add(Me.cbtPrevious)
        Me.splMain.Panel2.Controls.Add(Me.txbNewUnbudInc)
        Me.splMain.Panel2.Controls.Add(Me.lbl4)
        Me.splMain.Panel2.Controls.Add(Me.cbtDtUnbInc)
        Me.splMain.Panel2.Controls.Add(Me.lblFree)
        Me.splMain.Panel2.Controls.Add(Me.txbFree)
        Me.splMain.Panel2.Controls.Add(Me.lbl2)
        Me.splMain.Panel2.Controls.Add(Me.cbtDtUnbExp)
        Me.splMain.Panel2.Controls.Add(Me.lblNewUnbudInc)
        Me.splMain.Panel2.Controls.Add(Me.lblMissedExp)
        Me.splMain.Panel2.Controls.Add(Me.lbl3)
        Me.splMain.Panel2.Controls.Add(Me.cbtRefresh)
        Me.splMain.Panel2.Controls.Add(Me.lblNewUnbudExp)
        Me.splMain.Panel2.Controls.Add(Me.lbl1)
        Me.splMain.Panel2.Controls.Add(Me.lblFirstRecon)
        Me.splMain.Panel2.Controls.Add(Me.cbtAdjust)
        Me.splMain.Size = New System.Drawing.Size(818, 348)
        Me.splMain.SplitterDistance = 338
        Me.splMain.TabIndex = 216
        '
        'lblHelp
        '
        Me.lblHelp.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblHelp.AutoEllipsis = True
        Me.lblHelp.Font = New System.Drawing.Font("Arial", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHelp.ForeColor = System.Drawing.Color.Blue
        Me.lblHelp.Location = New System.Drawing.Point(22, 9)
        Me.lblHelp.Name = "lblHelp"
        Me.lblHelp.Size = New System.Drawing.Size(297, 19)
        Me.lblHelp.TabIndex = 212
        Me.lblHelp.Text = "Help && Instructions"
        Me.lblHelp.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'cbtShowHelp
        '
        Me.cbtShowHelp.BackgroundImage = CType(resources.GetObject("cbtShowHelp.BackgroundImage"), System.Drawing.Image)
        Me.cbtShowHelp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cbtShowHelp.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtShowHelp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbtShowHelp.Location = New System.Drawing.Point(0, 0)
        Me.cbtShowHelp.Margin = New System.Windows.Forms.Padding(0)
        Me.cbtShowHelp.Name = "cbtShowHelp"
        Me.cbtShowHelp.Size = New System.Drawing.Size(16, 16)
        Me.cbtShowHelp.TabIndex = 212
        Me.cbtShowHelp.TabStop = False
        Me.cbtShowHelp.UseVisualStyleBackColor = True
        Me.cbtShowHelp.Visible = False
        '
        'cbtDtFreeAssets
        '
        Me.cbtDtFreeAssets.BackColor = System.Drawing.Color.CornflowerBlue
        Me.cbtDtFreeAssets.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtDtFreeAssets.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtDtFreeAssets.Location = New System.Drawing.Point(390, 233)
        Me.cbtDtFreeAssets.Name = "cbtDtFreeAssets"
        Me.cbtDtFreeAssets.Size = New System.Drawing.Size(48, 18)
        Me.cbtDtFreeAssets.TabIndex = 217
        Me.cbtDtFreeAssets.TabStop = False
        Me.cbtDtFreeAssets.Text = "Details"
        Me.cbtDtFreeAssets.UseVisualStyleBackColor = False
        '
        'cbtDtLastFree
        '
        Me.cbtDtLastFree.BackColor = System.Drawing.Color.CornflowerBlue
        Me.cbtDtLastFree.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtDtLastFree.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtDtLastFree.Location = New System.Drawing.Point(390, 49)
        Me.cbtDtLastFree.Name = "cbtDtLastFree"
        Me.cbtDtLastFree.Size = New System.Drawing.Size(48, 18)
        Me.cbtDtLastFree.TabIndex = 216
        Me.cbtDtLastFree.TabStop = False
        Me.cbtDtLastFree.Text = "History"
        Me.cbtDtLastFree.UseVisualStyleBackColor = False
        '
        'lblFirstRecon
        '
        Me.lblFirstRecon.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFirstRecon.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFirstRecon.ForeColor = System.Drawing.Color.Blue
        Me.lblFirstRecon.Location = New System.Drawing.Point(38, 39)
        Me.lblFirstRecon.Name = "lblFirstRecon"
        Me.lblFirstRecon.Padding = New System.Windows.Forms.Padding(15, 15, 0, 0)
        Me.lblFirstRecon.Size = New System.Drawing.Size(405, 152)
        Me.lblFirstRecon.TabIndex = 218
        Me.lblFirstRecon.Visible = False
        '
        'cbtAdjust
        '
        Me.cbtAdjust.BackColor = System.Drawing.Color.Goldenrod
        Me.cbtAdjust.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtAdjust.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtAdjust.Location = New System.Drawing.Point(210, 233)
        Me.cbtAdjust.Name = "cbtAdjust"
        Me.cbtAdjust.Size = New System.Drawing.Size(48, 18)
        Me.cbtAdjust.TabIndex = 1
        Me.cbtAdjust.Text = "Adjust"
        Me.cbtAdjust.UseVisualStyleBackColor = False
        Me.cbtAdjust.Visible = False
        '
        'ReconMain
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.ClientSize = New System.Drawing.Size(818, 348)
        Me.Controls.Add(Me.splMain)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimumSize = New System.Drawing.Size(515, 0)
        Me.Name = "ReconMain"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Budget Reconciliation"
        Me.splMain.Panel1.ResumeLayout(False)
        Me.splMain.Panel1.PerformLayout()
        Me.splMain.Panel2.ResumeLayout(False)
        Me.splMain.Panel2.PerformLayout()
        Me.splMain.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cbtUsrManual As System.Windows.Forms.Button
    Friend WithEvents lbl4 As System.Windows.Forms.Label
    Friend WithEvents lbl2 As System.Windows.Forms.Label
    Friend WithEvents lbl3 As System.Windows.Forms.Label
    Friend WithEvents lbl1 As System.Windows.Forms.Label
    Friend WithEvents cbtInstructions As System.Windows.Forms.Button
    Friend WithEvents cbtRefresh As System.Windows.Forms.Button
    Friend WithEvents cbtDtUnbExp As System.Windows.Forms.Button
    Friend WithEvents cbtDtUnbInc As System.Windows.Forms.Button
    Friend WithEvents rtbInfo As System.Windows.Forms.RichTextBox
    Friend WithEvents cbtSave As System.Windows.Forms.Button
    Friend WithEvents lblSign10 As System.Windows.Forms.Label
    Friend WithEvents txbMissed As System.Windows.Forms.TextBox
    Friend WithEvents txbLastFree As System.Windows.Forms.TextBox
    Friend WithEvents txbNewUnbudExp As System.Windows.Forms.TextBox
    Friend WithEvents txbNewUnbudInc As System.Windows.Forms.TextBox
    Friend WithEvents txbFree As System.Windows.Forms.TextBox
    Friend WithEvents lblMissedExp As System.Windows.Forms.Label
    Friend WithEvents lblLastFree As System.Windows.Forms.Label
    Friend WithEvents lblNewUnbudExp As System.Windows.Forms.Label
    Friend WithEvents lblNewUnbudInc As System.Windows.Forms.Label
    Friend WithEvents lblFree As System.Windows.Forms.Label
    Friend WithEvents cbtPrevious As System.Windows.Forms.Button
    Friend WithEvents cbtHideHelp As System.Windows.Forms.Button
    Friend WithEvents lblSign12 As System.Windows.Forms.Label
    Friend WithEvents lblSign13 As System.Windows.Forms.Label
    Friend WithEvents lblSign14 As System.Windows.Forms.Label
    Friend WithEvents splMain As System.Windows.Forms.SplitContainer
    Friend WithEvents cbtDtFreeAssets As System.Windows.Forms.Button
    Friend WithEvents cbtDtLastFree As System.Windows.Forms.Button
    Friend WithEvents cbtShowHelp As System.Windows.Forms.Button
    Friend WithEvents lblHelp As System.Windows.Forms.Label
    Friend WithEvents lblFirstRecon As System.Windows.Forms.Label
    Friend WithEvents cbtAdjust As System.Windows.Forms.Button
End Class
