<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReconFreeCalc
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ReconFreeCalc))
        Me.splMain = New System.Windows.Forms.SplitContainer
        Me.lblHelp = New System.Windows.Forms.Label
        Me.cbtHideHelp = New System.Windows.Forms.Button
        Me.rtbInfo = New System.Windows.Forms.RichTextBox
        Me.pnlSumLine = New System.Windows.Forms.Panel
        Me.lblEarlyInc = New System.Windows.Forms.Label
        Me.lblTBBudget = New System.Windows.Forms.Label
        Me.lblBudgUndistr = New System.Windows.Forms.Label
        Me.lblBudgAvail = New System.Windows.Forms.Label
        Me.cbtDtBudgUndInc = New System.Windows.Forms.Button
        Me.txbBudgUndistr = New System.Windows.Forms.TextBox
        Me.cbtDtTBBud = New System.Windows.Forms.Button
        Me.cbtDtBudgAvl = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.txbTBBudget = New System.Windows.Forms.TextBox
        Me.txbEarlyInc = New System.Windows.Forms.TextBox
        Me.txbBudgAvail = New System.Windows.Forms.TextBox
        Me.cbtShowHelp = New System.Windows.Forms.Button
        Me.lblChecking = New System.Windows.Forms.Label
        Me.lblCash = New System.Windows.Forms.Label
        Me.lblReceivables = New System.Windows.Forms.Label
        Me.lblCredit = New System.Windows.Forms.Label
        Me.lblCurrent = New System.Windows.Forms.Label
        Me.txbCash = New System.Windows.Forms.TextBox
        Me.lblFree = New System.Windows.Forms.Label
        Me.cbtDtRec = New System.Windows.Forms.Button
        Me.cbtDtCred = New System.Windows.Forms.Button
        Me.txbChecking = New System.Windows.Forms.TextBox
        Me.txbFree = New System.Windows.Forms.TextBox
        Me.cbtDtChecking = New System.Windows.Forms.Button
        Me.lblSign2 = New System.Windows.Forms.Label
        Me.txbCurrent = New System.Windows.Forms.TextBox
        Me.lblSign3 = New System.Windows.Forms.Label
        Me.txbCredit = New System.Windows.Forms.TextBox
        Me.lblSign4 = New System.Windows.Forms.Label
        Me.txbReceivables = New System.Windows.Forms.TextBox
        Me.lblSign5 = New System.Windows.Forms.Label
        Me.lblSign1 = New System.Windows.Forms.Label
        Me.lblSign10 = New System.Windows.Forms.Label
        Me.splMain.Panel1.SuspendLayout()
        Me.splMain.Panel2.SuspendLayout()
        Me.splMain.SuspendLayout()
        Me.SuspendLayout()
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
        Me.splMain.Panel1.Controls.Add(Me.cbtHideHelp)
        Me.splMain.Panel1.Controls.Add(Me.rtbInfo)
        '
        'splMain.Panel2
        '
        Me.splMain.Panel2.AutoScroll = True
        Me.splMain.Panel2.AutoScrollMargin = New System.Drawing.Size(15, 20)
        Me.splMain.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.splMain.Panel2.Controls.Add(Me.pnlSumLine)
        Me.splMain.Panel2.Controls.Add(Me.lblEarlyInc)
        Me.splMain.Panel2.Controls.Add(Me.lblTBBudget)
        Me.splMain.Panel2.Controls.Add(Me.lblBudgUndistr)
        Me.splMain.Panel2.Controls.Add(Me.lblBudgAvail)
        Me.splMain.Panel2.Controls.Add(Me.cbtDtBudgUndInc)
        Me.splMain.Panel2.Controls.Add(Me.txbBudgUndistr)
        Me.splMain.Panel2.Controls.Add(Me.cbtDtTBBud)
        Me.splMain.Panel2.Controls.Add(Me.cbtDtBudgAvl)
        Me.splMain.Panel2.Controls.Add(Me.Label1)
        Me.splMain.Panel2.Controls.Add(Me.Label2)
        Me.splMain.Panel2.Controls.Add(Me.Label3)
        Me.splMain.Panel2.Controls.Add(Me.Label4)
        Me.splMain.Panel2.Controls.Add(Me.txbTBBudget)
        Me.splMain.Panel2.Controls.Add(Me.txbEarlyInc)
        Me.splMain.Panel2.Controls.Add(Me.txbBudgAvail)
        Me.splMain.Panel2.Controls.Add(Me.cbtShowHelp)
        Me.splMain.Panel2.Controls.Add(Me.lblChecking)
        Me.splMain.Panel2.Controls.Add(Me.lblCash)
        Me.splMain.Panel2.Controls.Add(Me.lblReceivables)
        Me.splMain.Panel2.Controls.Add(Me.lblCredit)
        Me.splMain.Panel2.Controls.Add(Me.lblCurrent)
        Me.splMain.Panel2.Controls.Add(Me.txbCash)
        Me.splMain.Panel2.Controls.Add(Me.lblFree)
        Me.splMain.Panel2.Controls.Add(Me.cbtDtRec)
        Me.splMain.Panel2.Controls.Add(Me.cbtDtCred)
        Me.splMain.Panel2.Controls.Add(Me.txbChecking)
        Me.splMain.Panel2.Controls.Add(Me.txbFree)
        Me.splMain.Panel2.Controls.Add(Me.cbtDtChecking)
        Me.splMain.Panel2.Controls.Add(Me.lblSign2)
        Me.splMain.Panel2.Controls.Add(Me.txbCurrent)
        Me.splMain.Panel2.Controls.Add(Me.lblSign3)
        Me.splMain.Panel2.Controls.Add(Me.txbCredit)
        Me.splMain.Panel2.Controls.Add(Me.lblSign4)
        Me.splMain.Panel2.Controls.Add(Me.txbReceivables)
        Me.splMain.Panel2.Controls.Add(Me.lblSign5)
        Me.splMain.Panel2.Controls.Add(Me.lblSign1)
        Me.splMain.Panel2.Controls.Add(Me.lblSign10)
        Me.splMain.Size = New System.Drawing.Size(814, 416)
        Me.splMain.SplitterDistance = 355
        Me.splMain.TabIndex = 0
        '
        'lblHelp
        '
        Me.lblHelp.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblHelp.AutoEllipsis = True
        Me.lblHelp.Font = New System.Drawing.Font("Arial", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHelp.ForeColor = System.Drawing.Color.Blue
        Me.lblHelp.Location = New System.Drawing.Point(25, 9)
        Me.lblHelp.Name = "lblHelp"
        Me.lblHelp.Size = New System.Drawing.Size(311, 19)
        Me.lblHelp.TabIndex = 213
        Me.lblHelp.Text = "Help && Instructions"
        Me.lblHelp.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'cbtHideHelp
        '
        Me.cbtHideHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbtHideHelp.BackgroundImage = CType(resources.GetObject("cbtHideHelp.BackgroundImage"), System.Drawing.Image)
        Me.cbtHideHelp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cbtHideHelp.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtHideHelp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbtHideHelp.Location = New System.Drawing.Point(339, 0)
        Me.cbtHideHelp.Margin = New System.Windows.Forms.Padding(0)
        Me.cbtHideHelp.Name = "cbtHideHelp"
        Me.cbtHideHelp.Size = New System.Drawing.Size(16, 16)
        Me.cbtHideHelp.TabIndex = 212
        Me.cbtHideHelp.TabStop = False
        Me.cbtHideHelp.UseVisualStyleBackColor = True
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
        Me.rtbInfo.Size = New System.Drawing.Size(330, 373)
        Me.rtbInfo.TabIndex = 190
        Me.rtbInfo.TabStop = False
        Me.rtbInfo.Text = "Click any cell to see an explanation."
        '
        'pnlSumLine
        '
        Me.pnlSumLine.BackColor = System.Drawing.Color.Black
        Me.pnlSumLine.Location = New System.Drawing.Point(28, 350)
        Me.pnlSumLine.Name = "pnlSumLine"
        Me.pnlSumLine.Size = New System.Drawing.Size(350, 2)
        Me.pnlSumLine.TabIndex = 251
        '
        'lblEarlyInc
        '
        Me.lblEarlyInc.AutoSize = True
        Me.lblEarlyInc.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEarlyInc.Location = New System.Drawing.Point(33, 325)
        Me.lblEarlyInc.Name = "lblEarlyInc"
        Me.lblEarlyInc.Size = New System.Drawing.Size(127, 15)
        Me.lblEarlyInc.TabIndex = 250
        Me.lblEarlyInc.Text = "Early (or Late) Income"
        Me.lblEarlyInc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTBBudget
        '
        Me.lblTBBudget.AutoSize = True
        Me.lblTBBudget.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTBBudget.Location = New System.Drawing.Point(33, 293)
        Me.lblTBBudget.Name = "lblTBBudget"
        Me.lblTBBudget.Size = New System.Drawing.Size(138, 15)
        Me.lblTBBudget.TabIndex = 249
        Me.lblTBBudget.Text = "To Be Budgeted Income"
        Me.lblTBBudget.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblBudgUndistr
        '
        Me.lblBudgUndistr.AutoSize = True
        Me.lblBudgUndistr.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBudgUndistr.Location = New System.Drawing.Point(33, 261)
        Me.lblBudgUndistr.Name = "lblBudgUndistr"
        Me.lblBudgUndistr.Size = New System.Drawing.Size(181, 15)
        Me.lblBudgUndistr.TabIndex = 248
        Me.lblBudgUndistr.Text = "Budgeted Undistributed Income"
        Me.lblBudgUndistr.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblBudgAvail
        '
        Me.lblBudgAvail.AutoSize = True
        Me.lblBudgAvail.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBudgAvail.Location = New System.Drawing.Point(33, 229)
        Me.lblBudgAvail.Name = "lblBudgAvail"
        Me.lblBudgAvail.Size = New System.Drawing.Size(111, 15)
        Me.lblBudgAvail.TabIndex = 247
        Me.lblBudgAvail.Text = "Budgeted Available"
        Me.lblBudgAvail.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cbtDtBudgUndInc
        '
        Me.cbtDtBudgUndInc.BackColor = System.Drawing.Color.CornflowerBlue
        Me.cbtDtBudgUndInc.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtDtBudgUndInc.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtDtBudgUndInc.Location = New System.Drawing.Point(374, 258)
        Me.cbtDtBudgUndInc.Name = "cbtDtBudgUndInc"
        Me.cbtDtBudgUndInc.Size = New System.Drawing.Size(48, 18)
        Me.cbtDtBudgUndInc.TabIndex = 246
        Me.cbtDtBudgUndInc.TabStop = False
        Me.cbtDtBudgUndInc.Text = "Details"
        Me.cbtDtBudgUndInc.UseVisualStyleBackColor = False
        '
        'txbBudgUndistr
        '
        Me.txbBudgUndistr.BackColor = System.Drawing.SystemColors.Control
        Me.txbBudgUndistr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txbBudgUndistr.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txbBudgUndistr.Location = New System.Drawing.Point(253, 256)
        Me.txbBudgUndistr.Name = "txbBudgUndistr"
        Me.txbBudgUndistr.ReadOnly = True
        Me.txbBudgUndistr.Size = New System.Drawing.Size(112, 23)
        Me.txbBudgUndistr.TabIndex = 245
        Me.txbBudgUndistr.TabStop = False
        Me.txbBudgUndistr.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cbtDtTBBud
        '
        Me.cbtDtTBBud.BackColor = System.Drawing.Color.CornflowerBlue
        Me.cbtDtTBBud.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtDtTBBud.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtDtTBBud.Location = New System.Drawing.Point(374, 289)
        Me.cbtDtTBBud.Name = "cbtDtTBBud"
        Me.cbtDtTBBud.Size = New System.Drawing.Size(48, 18)
        Me.cbtDtTBBud.TabIndex = 244
        Me.cbtDtTBBud.TabStop = False
        Me.cbtDtTBBud.Text = "Details"
        Me.cbtDtTBBud.UseVisualStyleBackColor = False
        '
        'cbtDtBudgAvl
        '
        Me.cbtDtBudgAvl.BackColor = System.Drawing.Color.CornflowerBlue
        Me.cbtDtBudgAvl.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtDtBudgAvl.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtDtBudgAvl.Location = New System.Drawing.Point(374, 225)
        Me.cbtDtBudgAvl.Name = "cbtDtBudgAvl"
        Me.cbtDtBudgAvl.Size = New System.Drawing.Size(48, 18)
        Me.cbtDtBudgAvl.TabIndex = 243
        Me.cbtDtBudgAvl.TabStop = False
        Me.cbtDtBudgAvl.Text = "Details"
        Me.cbtDtBudgAvl.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(221, 251)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(24, 26)
        Me.Label1.TabIndex = 242
        Me.Label1.Text = "-"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(221, 283)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(24, 26)
        Me.Label2.TabIndex = 241
        Me.Label2.Text = "-"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(221, 315)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(24, 26)
        Me.Label3.TabIndex = 240
        Me.Label3.Text = "-"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(221, 219)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(24, 26)
        Me.Label4.TabIndex = 239
        Me.Label4.Text = "-"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txbTBBudget
        '
        Me.txbTBBudget.BackColor = System.Drawing.SystemColors.Control
        Me.txbTBBudget.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txbTBBudget.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txbTBBudget.Location = New System.Drawing.Point(253, 287)
        Me.txbTBBudget.Name = "txbTBBudget"
        Me.txbTBBudget.ReadOnly = True
        Me.txbTBBudget.Size = New System.Drawing.Size(112, 23)
        Me.txbTBBudget.TabIndex = 238
        Me.txbTBBudget.TabStop = False
        Me.txbTBBudget.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txbEarlyInc
        '
        Me.txbEarlyInc.BackColor = System.Drawing.SystemColors.Control
        Me.txbEarlyInc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txbEarlyInc.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txbEarlyInc.Location = New System.Drawing.Point(253, 319)
        Me.txbEarlyInc.Name = "txbEarlyInc"
        Me.txbEarlyInc.ReadOnly = True
        Me.txbEarlyInc.Size = New System.Drawing.Size(112, 23)
        Me.txbEarlyInc.TabIndex = 237
        Me.txbEarlyInc.TabStop = False
        Me.txbEarlyInc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txbBudgAvail
        '
        Me.txbBudgAvail.BackColor = System.Drawing.SystemColors.Control
        Me.txbBudgAvail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txbBudgAvail.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txbBudgAvail.Location = New System.Drawing.Point(253, 223)
        Me.txbBudgAvail.Name = "txbBudgAvail"
        Me.txbBudgAvail.ReadOnly = True
        Me.txbBudgAvail.Size = New System.Drawing.Size(112, 23)
        Me.txbBudgAvail.TabIndex = 236
        Me.txbBudgAvail.TabStop = False
        Me.txbBudgAvail.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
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
        Me.cbtShowHelp.TabIndex = 235
        Me.cbtShowHelp.TabStop = False
        Me.cbtShowHelp.UseVisualStyleBackColor = True
        Me.cbtShowHelp.Visible = False
        '
        'lblChecking
        '
        Me.lblChecking.AutoSize = True
        Me.lblChecking.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblChecking.Location = New System.Drawing.Point(33, 31)
        Me.lblChecking.Name = "lblChecking"
        Me.lblChecking.Size = New System.Drawing.Size(107, 15)
        Me.lblChecking.TabIndex = 209
        Me.lblChecking.Text = "Checking Balance"
        Me.lblChecking.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCash
        '
        Me.lblCash.AutoSize = True
        Me.lblCash.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCash.Location = New System.Drawing.Point(33, 63)
        Me.lblCash.Name = "lblCash"
        Me.lblCash.Size = New System.Drawing.Size(85, 15)
        Me.lblCash.TabIndex = 211
        Me.lblCash.Text = "Cash Balance"
        Me.lblCash.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblReceivables
        '
        Me.lblReceivables.AutoSize = True
        Me.lblReceivables.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReceivables.Location = New System.Drawing.Point(33, 95)
        Me.lblReceivables.Name = "lblReceivables"
        Me.lblReceivables.Size = New System.Drawing.Size(75, 15)
        Me.lblReceivables.TabIndex = 212
        Me.lblReceivables.Text = "Receivables"
        Me.lblReceivables.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCredit
        '
        Me.lblCredit.AutoSize = True
        Me.lblCredit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCredit.Location = New System.Drawing.Point(33, 127)
        Me.lblCredit.Name = "lblCredit"
        Me.lblCredit.Size = New System.Drawing.Size(88, 15)
        Me.lblCredit.TabIndex = 213
        Me.lblCredit.Text = "Credit Balance"
        Me.lblCredit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCurrent
        '
        Me.lblCurrent.AutoSize = True
        Me.lblCurrent.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCurrent.Location = New System.Drawing.Point(33, 159)
        Me.lblCurrent.Name = "lblCurrent"
        Me.lblCurrent.Size = New System.Drawing.Size(113, 18)
        Me.lblCurrent.TabIndex = 214
        Me.lblCurrent.Text = "Current Assets"
        Me.lblCurrent.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txbCash
        '
        Me.txbCash.BackColor = System.Drawing.SystemColors.Control
        Me.txbCash.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txbCash.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txbCash.Location = New System.Drawing.Point(253, 61)
        Me.txbCash.Name = "txbCash"
        Me.txbCash.ReadOnly = True
        Me.txbCash.Size = New System.Drawing.Size(112, 23)
        Me.txbCash.TabIndex = 234
        Me.txbCash.TabStop = False
        Me.txbCash.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblFree
        '
        Me.lblFree.AutoSize = True
        Me.lblFree.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFree.Location = New System.Drawing.Point(33, 363)
        Me.lblFree.Name = "lblFree"
        Me.lblFree.Size = New System.Drawing.Size(91, 18)
        Me.lblFree.TabIndex = 216
        Me.lblFree.Text = "Free Assets"
        Me.lblFree.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cbtDtRec
        '
        Me.cbtDtRec.BackColor = System.Drawing.Color.CornflowerBlue
        Me.cbtDtRec.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtDtRec.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtDtRec.Location = New System.Drawing.Point(374, 94)
        Me.cbtDtRec.Name = "cbtDtRec"
        Me.cbtDtRec.Size = New System.Drawing.Size(48, 18)
        Me.cbtDtRec.TabIndex = 232
        Me.cbtDtRec.TabStop = False
        Me.cbtDtRec.Text = "Details"
        Me.cbtDtRec.UseVisualStyleBackColor = False
        '
        'cbtDtCred
        '
        Me.cbtDtCred.BackColor = System.Drawing.Color.CornflowerBlue
        Me.cbtDtCred.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtDtCred.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtDtCred.Location = New System.Drawing.Point(374, 126)
        Me.cbtDtCred.Name = "cbtDtCred"
        Me.cbtDtCred.Size = New System.Drawing.Size(48, 18)
        Me.cbtDtCred.TabIndex = 231
        Me.cbtDtCred.TabStop = False
        Me.cbtDtCred.Text = "Details"
        Me.cbtDtCred.UseVisualStyleBackColor = False
        '
        'txbChecking
        '
        Me.txbChecking.BackColor = System.Drawing.SystemColors.Control
        Me.txbChecking.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txbChecking.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txbChecking.Location = New System.Drawing.Point(253, 28)
        Me.txbChecking.Name = "txbChecking"
        Me.txbChecking.ReadOnly = True
        Me.txbChecking.Size = New System.Drawing.Size(112, 23)
        Me.txbChecking.TabIndex = 210
        Me.txbChecking.TabStop = False
        Me.txbChecking.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txbFree
        '
        Me.txbFree.BackColor = System.Drawing.Color.LightGray
        Me.txbFree.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txbFree.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txbFree.Location = New System.Drawing.Point(253, 361)
        Me.txbFree.Name = "txbFree"
        Me.txbFree.ReadOnly = True
        Me.txbFree.Size = New System.Drawing.Size(112, 24)
        Me.txbFree.TabIndex = 218
        Me.txbFree.TabStop = False
        Me.txbFree.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cbtDtChecking
        '
        Me.cbtDtChecking.BackColor = System.Drawing.Color.CornflowerBlue
        Me.cbtDtChecking.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtDtChecking.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtDtChecking.Location = New System.Drawing.Point(374, 30)
        Me.cbtDtChecking.Name = "cbtDtChecking"
        Me.cbtDtChecking.Size = New System.Drawing.Size(48, 18)
        Me.cbtDtChecking.TabIndex = 229
        Me.cbtDtChecking.TabStop = False
        Me.cbtDtChecking.Text = "Details"
        Me.cbtDtChecking.UseVisualStyleBackColor = False
        '
        'lblSign2
        '
        Me.lblSign2.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSign2.Location = New System.Drawing.Point(221, 56)
        Me.lblSign2.Name = "lblSign2"
        Me.lblSign2.Size = New System.Drawing.Size(24, 26)
        Me.lblSign2.TabIndex = 228
        Me.lblSign2.Text = "+"
        Me.lblSign2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txbCurrent
        '
        Me.txbCurrent.BackColor = System.Drawing.Color.LightGray
        Me.txbCurrent.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txbCurrent.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txbCurrent.Location = New System.Drawing.Point(253, 157)
        Me.txbCurrent.Name = "txbCurrent"
        Me.txbCurrent.ReadOnly = True
        Me.txbCurrent.Size = New System.Drawing.Size(112, 24)
        Me.txbCurrent.TabIndex = 219
        Me.txbCurrent.TabStop = False
        Me.txbCurrent.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblSign3
        '
        Me.lblSign3.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSign3.Location = New System.Drawing.Point(221, 88)
        Me.lblSign3.Name = "lblSign3"
        Me.lblSign3.Size = New System.Drawing.Size(24, 26)
        Me.lblSign3.TabIndex = 227
        Me.lblSign3.Text = "+"
        Me.lblSign3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txbCredit
        '
        Me.txbCredit.BackColor = System.Drawing.SystemColors.Control
        Me.txbCredit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txbCredit.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txbCredit.Location = New System.Drawing.Point(253, 124)
        Me.txbCredit.Name = "txbCredit"
        Me.txbCredit.ReadOnly = True
        Me.txbCredit.Size = New System.Drawing.Size(112, 23)
        Me.txbCredit.TabIndex = 220
        Me.txbCredit.TabStop = False
        Me.txbCredit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblSign4
        '
        Me.lblSign4.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSign4.Location = New System.Drawing.Point(221, 120)
        Me.lblSign4.Name = "lblSign4"
        Me.lblSign4.Size = New System.Drawing.Size(24, 26)
        Me.lblSign4.TabIndex = 226
        Me.lblSign4.Text = "-"
        Me.lblSign4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txbReceivables
        '
        Me.txbReceivables.BackColor = System.Drawing.SystemColors.Control
        Me.txbReceivables.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txbReceivables.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txbReceivables.Location = New System.Drawing.Point(253, 92)
        Me.txbReceivables.Name = "txbReceivables"
        Me.txbReceivables.ReadOnly = True
        Me.txbReceivables.Size = New System.Drawing.Size(112, 23)
        Me.txbReceivables.TabIndex = 221
        Me.txbReceivables.TabStop = False
        Me.txbReceivables.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblSign5
        '
        Me.lblSign5.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSign5.Location = New System.Drawing.Point(221, 154)
        Me.lblSign5.Name = "lblSign5"
        Me.lblSign5.Size = New System.Drawing.Size(24, 26)
        Me.lblSign5.TabIndex = 225
        Me.lblSign5.Text = "="
        Me.lblSign5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSign1
        '
        Me.lblSign1.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSign1.Location = New System.Drawing.Point(221, 24)
        Me.lblSign1.Name = "lblSign1"
        Me.lblSign1.Size = New System.Drawing.Size(24, 26)
        Me.lblSign1.TabIndex = 222
        Me.lblSign1.Text = "+"
        Me.lblSign1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSign10
        '
        Me.lblSign10.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSign10.Location = New System.Drawing.Point(221, 358)
        Me.lblSign10.Name = "lblSign10"
        Me.lblSign10.Size = New System.Drawing.Size(24, 26)
        Me.lblSign10.TabIndex = 223
        Me.lblSign10.Text = "="
        Me.lblSign10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ReconFreeCalc
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.ClientSize = New System.Drawing.Size(814, 416)
        Me.Controls.Add(Me.splMain)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimumSize = New System.Drawing.Size(500, 0)
        Me.Name = "ReconFreeCalc"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Calculating Free Assets"
        Me.splMain.Panel1.ResumeLayout(False)
        Me.splMain.Panel2.ResumeLayout(False)
        Me.splMain.Panel2.PerformLayout()
        Me.splMain.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents splMain As System.Windows.Forms.SplitContainer
    Friend WithEvents lblChecking As System.Windows.Forms.Label
    Friend WithEvents lblCash As System.Windows.Forms.Label
    Friend WithEvents lblReceivables As System.Windows.Forms.Label
    Friend WithEvents lblCredit As System.Windows.Forms.Label
    Friend WithEvents lblCurrent As System.Windows.Forms.Label
    Friend WithEvents txbCash As System.Windows.Forms.TextBox
    Friend WithEvents lblFree As System.Windows.Forms.Label
    Friend WithEvents cbtDtRec As System.Windows.Forms.Button
    Friend WithEvents cbtDtCred As System.Windows.Forms.Button
    Friend WithEvents txbChecking As System.Windows.Forms.TextBox
    Friend WithEvents txbFree As System.Windows.Forms.TextBox
    Friend WithEvents cbtDtChecking As System.Windows.Forms.Button
    Friend WithEvents lblSign2 As System.Windows.Forms.Label
    Friend WithEvents txbCurrent As System.Windows.Forms.TextBox
    Friend WithEvents lblSign3 As System.Windows.Forms.Label
    Friend WithEvents txbCredit As System.Windows.Forms.TextBox
    Friend WithEvents lblSign4 As System.Windows.Forms.Label
    Friend WithEvents txbReceivables As System.Windows.Forms.TextBox
    Friend WithEvents lblSign5 As System.Windows.Forms.Label
    Friend WithEvents lblSign1 As System.Windows.Forms.Label
    Friend WithEvents lblSign10 As System.Windows.Forms.Label
    Friend WithEvents rtbInfo As System.Windows.Forms.RichTextBox
    Friend WithEvents cbtHideHelp As System.Windows.Forms.Button
    Friend WithEvents cbtShowHelp As System.Windows.Forms.Button
    Friend WithEvents lblHelp As System.Windows.Forms.Label
    Friend WithEvents lblEarlyInc As System.Windows.Forms.Label
    Friend WithEvents lblTBBudget As System.Windows.Forms.Label
    Friend WithEvents lblBudgUndistr As System.Windows.Forms.Label
    Friend WithEvents lblBudgAvail As System.Windows.Forms.Label
    Friend WithEvents cbtDtBudgUndInc As System.Windows.Forms.Button
    Friend WithEvents txbBudgUndistr As System.Windows.Forms.TextBox
    Friend WithEvents cbtDtTBBud As System.Windows.Forms.Button
    Friend WithEvents cbtDtBudgAvl As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txbTBBudget As System.Windows.Forms.TextBox
    Friend WithEvents txbEarlyInc As System.Windows.Forms.TextBox
    Friend WithEvents txbBudgAvail As System.Windows.Forms.TextBox
    Friend WithEvents pnlSumLine As System.Windows.Forms.Panel
End Class
