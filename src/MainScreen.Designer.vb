<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainScreen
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainScreen))
        Me.cbtPostTrans = New System.Windows.Forms.Button
        Me.cbtBudMgr = New System.Windows.Forms.Button
        Me.cbtActMgr = New System.Windows.Forms.Button
        Me.cbtRecon = New System.Windows.Forms.Button
        Me.cbtTransSrch = New System.Windows.Forms.Button
        Me.pnlComBtns = New System.Windows.Forms.Panel
        Me.cbtDonate = New System.Windows.Forms.Button
        Me.lblBudgBal = New System.Windows.Forms.Label
        Me.lblCredBal = New System.Windows.Forms.Label
        Me.lblCheckBal = New System.Windows.Forms.Label
        Me.lblBudget = New System.Windows.Forms.Label
        Me.lblCredit = New System.Windows.Forms.Label
        Me.lblChecking = New System.Windows.Forms.Label
        Me.cbtExpand = New System.Windows.Forms.Button
        Me.cbtReduce = New System.Windows.Forms.Button
        Me.cbtSwitchUp = New System.Windows.Forms.Button
        Me.msMain = New System.Windows.Forms.MenuStrip
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuOpen = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuNew = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuCopy = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuChange = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuAppMgmt = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuChgPass = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLicense = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuBackup = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuArchive = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuUpgrade = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuDonation = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuTrans = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPostTran = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuChangeTran = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDocSrch = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuUpload = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuOFX = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuQFX = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuQIF = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuTXT = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAutoSync = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuPrintLedger = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuTools = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuBudMgr = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuActMgr = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuRecon = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHistory = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuCalculator = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuWindow = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuCloseAll = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuManual = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuProcess = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFAQ = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuIntro = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAbout = New System.Windows.Forms.ToolStripMenuItem
        Me.tsCommand = New System.Windows.Forms.ToolStrip
        Me.tsbSwitchDown = New System.Windows.Forms.ToolStripButton
        Me.tsbPostTrans = New System.Windows.Forms.ToolStripButton
        Me.tsbActMgr = New System.Windows.Forms.ToolStripButton
        Me.tsbBudMgr = New System.Windows.Forms.ToolStripButton
        Me.tsbRecon = New System.Windows.Forms.ToolStripButton
        Me.tsbTransSrch = New System.Windows.Forms.ToolStripButton
        Me.tslChecking = New System.Windows.Forms.ToolStripLabel
        Me.tslCredit = New System.Windows.Forms.ToolStripLabel
        Me.tslBudget = New System.Windows.Forms.ToolStripLabel
        Me.tsbDonate = New System.Windows.Forms.ToolStripButton
        Me.pnlComBtns.SuspendLayout()
        Me.msMain.SuspendLayout()
        Me.tsCommand.SuspendLayout()
        Me.SuspendLayout()
        '
        'cbtPostTrans
        '
        Me.cbtPostTrans.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbtPostTrans.BackColor = System.Drawing.Color.SteelBlue
        Me.cbtPostTrans.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtPostTrans.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtPostTrans.Image = CType(resources.GetObject("cbtPostTrans.Image"), System.Drawing.Image)
        Me.cbtPostTrans.Location = New System.Drawing.Point(8, 32)
        Me.cbtPostTrans.Name = "cbtPostTrans"
        Me.cbtPostTrans.Size = New System.Drawing.Size(86, 46)
        Me.cbtPostTrans.TabIndex = 0
        Me.cbtPostTrans.Text = "Post"
        Me.cbtPostTrans.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.cbtPostTrans.UseVisualStyleBackColor = False
        '
        'cbtBudMgr
        '
        Me.cbtBudMgr.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbtBudMgr.BackColor = System.Drawing.Color.OliveDrab
        Me.cbtBudMgr.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtBudMgr.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtBudMgr.Image = CType(resources.GetObject("cbtBudMgr.Image"), System.Drawing.Image)
        Me.cbtBudMgr.Location = New System.Drawing.Point(8, 148)
        Me.cbtBudMgr.Name = "cbtBudMgr"
        Me.cbtBudMgr.Size = New System.Drawing.Size(86, 46)
        Me.cbtBudMgr.TabIndex = 2
        Me.cbtBudMgr.Text = "Budget"
        Me.cbtBudMgr.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.cbtBudMgr.UseVisualStyleBackColor = False
        '
        'cbtActMgr
        '
        Me.cbtActMgr.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbtActMgr.BackColor = System.Drawing.Color.IndianRed
        Me.cbtActMgr.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtActMgr.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtActMgr.Image = CType(resources.GetObject("cbtActMgr.Image"), System.Drawing.Image)
        Me.cbtActMgr.Location = New System.Drawing.Point(8, 90)
        Me.cbtActMgr.Name = "cbtActMgr"
        Me.cbtActMgr.Size = New System.Drawing.Size(86, 46)
        Me.cbtActMgr.TabIndex = 1
        Me.cbtActMgr.Text = "Accounts"
        Me.cbtActMgr.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.cbtActMgr.UseVisualStyleBackColor = False
        '
        'cbtRecon
        '
        Me.cbtRecon.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbtRecon.BackColor = System.Drawing.Color.SandyBrown
        Me.cbtRecon.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtRecon.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtRecon.Image = CType(resources.GetObject("cbtRecon.Image"), System.Drawing.Image)
        Me.cbtRecon.Location = New System.Drawing.Point(8, 206)
        Me.cbtRecon.Name = "cbtRecon"
        Me.cbtRecon.Size = New System.Drawing.Size(86, 46)
        Me.cbtRecon.TabIndex = 3
        Me.cbtRecon.Text = "Reconcile"
        Me.cbtRecon.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.cbtRecon.UseVisualStyleBackColor = False
        '
        'cbtTransSrch
        '
        Me.cbtTransSrch.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbtTransSrch.BackColor = System.Drawing.Color.DarkOrange
        Me.cbtTransSrch.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtTransSrch.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtTransSrch.Image = CType(resources.GetObject("cbtTransSrch.Image"), System.Drawing.Image)
        Me.cbtTransSrch.Location = New System.Drawing.Point(8, 264)
        Me.cbtTransSrch.Name = "cbtTransSrch"
        Me.cbtTransSrch.Size = New System.Drawing.Size(86, 46)
        Me.cbtTransSrch.TabIndex = 4
        Me.cbtTransSrch.Text = "Search"
        Me.cbtTransSrch.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.cbtTransSrch.UseVisualStyleBackColor = False
        '
        'pnlComBtns
        '
        Me.pnlComBtns.BackColor = System.Drawing.Color.LightGray
        Me.pnlComBtns.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlComBtns.Controls.Add(Me.cbtDonate)
        Me.pnlComBtns.Controls.Add(Me.lblBudgBal)
        Me.pnlComBtns.Controls.Add(Me.lblCredBal)
        Me.pnlComBtns.Controls.Add(Me.lblCheckBal)
        Me.pnlComBtns.Controls.Add(Me.lblBudget)
        Me.pnlComBtns.Controls.Add(Me.lblCredit)
        Me.pnlComBtns.Controls.Add(Me.lblChecking)
        Me.pnlComBtns.Controls.Add(Me.cbtExpand)
        Me.pnlComBtns.Controls.Add(Me.cbtReduce)
        Me.pnlComBtns.Controls.Add(Me.cbtPostTrans)
        Me.pnlComBtns.Controls.Add(Me.cbtBudMgr)
        Me.pnlComBtns.Controls.Add(Me.cbtActMgr)
        Me.pnlComBtns.Controls.Add(Me.cbtRecon)
        Me.pnlComBtns.Controls.Add(Me.cbtTransSrch)
        Me.pnlComBtns.Controls.Add(Me.cbtSwitchUp)
        Me.pnlComBtns.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlComBtns.Location = New System.Drawing.Point(0, 24)
        Me.pnlComBtns.Name = "pnlComBtns"
        Me.pnlComBtns.Size = New System.Drawing.Size(104, 478)
        Me.pnlComBtns.TabIndex = 10
        '
        'cbtDonate
        '
        Me.cbtDonate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbtDonate.BackColor = System.Drawing.Color.Yellow
        Me.cbtDonate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtDonate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtDonate.Location = New System.Drawing.Point(8, 525)
        Me.cbtDonate.Name = "cbtDonate"
        Me.cbtDonate.Size = New System.Drawing.Size(86, 24)
        Me.cbtDonate.TabIndex = 5
        Me.cbtDonate.Text = "Donate"
        Me.cbtDonate.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.cbtDonate.UseVisualStyleBackColor = False
        Me.cbtDonate.Visible = False
        '
        'lblBudgBal
        '
        Me.lblBudgBal.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblBudgBal.AutoEllipsis = True
        Me.lblBudgBal.Location = New System.Drawing.Point(7, 453)
        Me.lblBudgBal.Name = "lblBudgBal"
        Me.lblBudgBal.Size = New System.Drawing.Size(85, 15)
        Me.lblBudgBal.TabIndex = 20
        Me.lblBudgBal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCredBal
        '
        Me.lblCredBal.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCredBal.AutoEllipsis = True
        Me.lblCredBal.Location = New System.Drawing.Point(7, 417)
        Me.lblCredBal.Name = "lblCredBal"
        Me.lblCredBal.Size = New System.Drawing.Size(85, 15)
        Me.lblCredBal.TabIndex = 19
        Me.lblCredBal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCheckBal
        '
        Me.lblCheckBal.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCheckBal.AutoEllipsis = True
        Me.lblCheckBal.Location = New System.Drawing.Point(7, 380)
        Me.lblCheckBal.Name = "lblCheckBal"
        Me.lblCheckBal.Size = New System.Drawing.Size(85, 15)
        Me.lblCheckBal.TabIndex = 18
        Me.lblCheckBal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblBudget
        '
        Me.lblBudget.AutoSize = True
        Me.lblBudget.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBudget.Location = New System.Drawing.Point(10, 437)
        Me.lblBudget.Name = "lblBudget"
        Me.lblBudget.Size = New System.Drawing.Size(46, 15)
        Me.lblBudget.TabIndex = 17
        Me.lblBudget.Text = "Budget"
        '
        'lblCredit
        '
        Me.lblCredit.AutoSize = True
        Me.lblCredit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCredit.Location = New System.Drawing.Point(10, 401)
        Me.lblCredit.Name = "lblCredit"
        Me.lblCredit.Size = New System.Drawing.Size(40, 15)
        Me.lblCredit.TabIndex = 16
        Me.lblCredit.Text = "Credit"
        '
        'lblChecking
        '
        Me.lblChecking.AutoSize = True
        Me.lblChecking.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblChecking.Location = New System.Drawing.Point(10, 364)
        Me.lblChecking.Name = "lblChecking"
        Me.lblChecking.Size = New System.Drawing.Size(59, 15)
        Me.lblChecking.TabIndex = 15
        Me.lblChecking.Text = "Checking"
        '
        'cbtExpand
        '
        Me.cbtExpand.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbtExpand.BackColor = System.Drawing.Color.Transparent
        Me.cbtExpand.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cbtExpand.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtExpand.FlatAppearance.BorderSize = 0
        Me.cbtExpand.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Silver
        Me.cbtExpand.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbtExpand.Image = CType(resources.GetObject("cbtExpand.Image"), System.Drawing.Image)
        Me.cbtExpand.Location = New System.Drawing.Point(83, -4)
        Me.cbtExpand.Name = "cbtExpand"
        Me.cbtExpand.Size = New System.Drawing.Size(18, 20)
        Me.cbtExpand.TabIndex = 14
        Me.cbtExpand.TabStop = False
        Me.cbtExpand.UseVisualStyleBackColor = False
        '
        'cbtReduce
        '
        Me.cbtReduce.BackColor = System.Drawing.Color.Transparent
        Me.cbtReduce.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cbtReduce.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtReduce.FlatAppearance.BorderSize = 0
        Me.cbtReduce.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Silver
        Me.cbtReduce.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbtReduce.Image = CType(resources.GetObject("cbtReduce.Image"), System.Drawing.Image)
        Me.cbtReduce.Location = New System.Drawing.Point(-1, -2)
        Me.cbtReduce.Name = "cbtReduce"
        Me.cbtReduce.Size = New System.Drawing.Size(18, 20)
        Me.cbtReduce.TabIndex = 13
        Me.cbtReduce.TabStop = False
        Me.cbtReduce.UseVisualStyleBackColor = False
        '
        'cbtSwitchUp
        '
        Me.cbtSwitchUp.BackColor = System.Drawing.Color.Transparent
        Me.cbtSwitchUp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cbtSwitchUp.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbtSwitchUp.FlatAppearance.BorderSize = 0
        Me.cbtSwitchUp.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Silver
        Me.cbtSwitchUp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbtSwitchUp.Image = CType(resources.GetObject("cbtSwitchUp.Image"), System.Drawing.Image)
        Me.cbtSwitchUp.Location = New System.Drawing.Point(40, -3)
        Me.cbtSwitchUp.Name = "cbtSwitchUp"
        Me.cbtSwitchUp.Size = New System.Drawing.Size(18, 20)
        Me.cbtSwitchUp.TabIndex = 15
        Me.cbtSwitchUp.TabStop = False
        Me.cbtSwitchUp.UseVisualStyleBackColor = False
        '
        'msMain
        '
        Me.msMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuTrans, Me.mnuTools, Me.mnuWindow, Me.mnuHelp})
        Me.msMain.Location = New System.Drawing.Point(0, 0)
        Me.msMain.MdiWindowListItem = Me.mnuWindow
        Me.msMain.Name = "msMain"
        Me.msMain.Padding = New System.Windows.Forms.Padding(12, 2, 0, 2)
        Me.msMain.Size = New System.Drawing.Size(868, 24)
        Me.msMain.TabIndex = 11
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuOpen, Me.mnuNew, Me.mnuCopy, Me.mnuChange, Me.ToolStripSeparator1, Me.mnuAppMgmt, Me.ToolStripSeparator2, Me.mnuDonation, Me.ToolStripSeparator6, Me.mnuExit})
        Me.mnuFile.Margin = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(37, 20)
        Me.mnuFile.Text = "&File"
        '
        'mnuOpen
        '
        Me.mnuOpen.Name = "mnuOpen"
        Me.mnuOpen.Size = New System.Drawing.Size(209, 22)
        Me.mnuOpen.Text = "&Open Version"
        '
        'mnuNew
        '
        Me.mnuNew.Name = "mnuNew"
        Me.mnuNew.Size = New System.Drawing.Size(209, 22)
        Me.mnuNew.Text = "&New Version"
        '
        'mnuCopy
        '
        Me.mnuCopy.Name = "mnuCopy"
        Me.mnuCopy.Size = New System.Drawing.Size(209, 22)
        Me.mnuCopy.Text = "&Copy to New Version"
        '
        'mnuChange
        '
        Me.mnuChange.Name = "mnuChange"
        Me.mnuChange.Size = New System.Drawing.Size(209, 22)
        Me.mnuChange.Text = "C&hange Version Name"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(206, 6)
        '
        'mnuAppMgmt
        '
        Me.mnuAppMgmt.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuChgPass, Me.mnuLicense, Me.mnuBackup, Me.mnuArchive, Me.mnuUpgrade})
        Me.mnuAppMgmt.Name = "mnuAppMgmt"
        Me.mnuAppMgmt.Size = New System.Drawing.Size(209, 22)
        Me.mnuAppMgmt.Text = "&Application Management"
        '
        'mnuChgPass
        '
        Me.mnuChgPass.Name = "mnuChgPass"
        Me.mnuChgPass.Size = New System.Drawing.Size(178, 22)
        Me.mnuChgPass.Text = "&Change Password"
        '
        'mnuLicense
        '
        Me.mnuLicense.Name = "mnuLicense"
        Me.mnuLicense.Size = New System.Drawing.Size(178, 22)
        Me.mnuLicense.Text = "&Enter License"
        '
        'mnuBackup
        '
        Me.mnuBackup.Name = "mnuBackup"
        Me.mnuBackup.Size = New System.Drawing.Size(178, 22)
        Me.mnuBackup.Text = "&Backup Budget"
        '
        'mnuArchive
        '
        Me.mnuArchive.Name = "mnuArchive"
        Me.mnuArchive.Size = New System.Drawing.Size(178, 22)
        Me.mnuArchive.Text = "&Archive"
        '
        'mnuUpgrade
        '
        Me.mnuUpgrade.AutoToolTip = True
        Me.mnuUpgrade.Name = "mnuUpgrade"
        Me.mnuUpgrade.Size = New System.Drawing.Size(178, 22)
        Me.mnuUpgrade.Text = "Check for &Upgrades"
        Me.mnuUpgrade.ToolTipText = "Requires internet connection"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(206, 6)
        '
        'mnuDonation
        '
        Me.mnuDonation.Name = "mnuDonation"
        Me.mnuDonation.Size = New System.Drawing.Size(209, 22)
        Me.mnuDonation.Text = "&Make Donation"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(206, 6)
        '
        'mnuExit
        '
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.Size = New System.Drawing.Size(209, 22)
        Me.mnuExit.Text = "&Exit"
        '
        'mnuTrans
        '
        Me.mnuTrans.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPostTran, Me.mnuChangeTran, Me.mnuDocSrch, Me.mnuUpload, Me.mnuAutoSync, Me.ToolStripSeparator3, Me.mnuPrintLedger})
        Me.mnuTrans.Margin = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.mnuTrans.Name = "mnuTrans"
        Me.mnuTrans.Size = New System.Drawing.Size(86, 20)
        Me.mnuTrans.Text = "&Transactions"
        '
        'mnuPostTran
        '
        Me.mnuPostTran.Name = "mnuPostTran"
        Me.mnuPostTran.Size = New System.Drawing.Size(195, 22)
        Me.mnuPostTran.Text = "&Post Transaction"
        '
        'mnuChangeTran
        '
        Me.mnuChangeTran.Name = "mnuChangeTran"
        Me.mnuChangeTran.Size = New System.Drawing.Size(195, 22)
        Me.mnuChangeTran.Text = "&Change Transaction"
        '
        'mnuDocSrch
        '
        Me.mnuDocSrch.Name = "mnuDocSrch"
        Me.mnuDocSrch.Size = New System.Drawing.Size(195, 22)
        Me.mnuDocSrch.Text = "&Search Transactions"
        '
        'mnuUpload
        '
        Me.mnuUpload.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuOFX, Me.mnuQFX, Me.mnuQIF, Me.mnuTXT})
        Me.mnuUpload.Name = "mnuUpload"
        Me.mnuUpload.Size = New System.Drawing.Size(195, 22)
        Me.mnuUpload.Text = "&Import Transactions"
        '
        'mnuOFX
        '
        Me.mnuOFX.ForeColor = System.Drawing.Color.DarkBlue
        Me.mnuOFX.Name = "mnuOFX"
        Me.mnuOFX.Size = New System.Drawing.Size(196, 22)
        Me.mnuOFX.Text = "MS Money (.OFX) File *"
        Me.mnuOFX.ToolTipText = "Recommended"
        '
        'mnuQFX
        '
        Me.mnuQFX.Name = "mnuQFX"
        Me.mnuQFX.Size = New System.Drawing.Size(196, 22)
        Me.mnuQFX.Text = "Quicken (.QFX) File"
        '
        'mnuQIF
        '
        Me.mnuQIF.Name = "mnuQIF"
        Me.mnuQIF.Size = New System.Drawing.Size(196, 22)
        Me.mnuQIF.Text = "Quicken (.QIF) File"
        '
        'mnuTXT
        '
        Me.mnuTXT.Name = "mnuTXT"
        Me.mnuTXT.Size = New System.Drawing.Size(196, 22)
        Me.mnuTXT.Text = "Text (.TXT) File"
        '
        'mnuAutoSync
        '
        Me.mnuAutoSync.Name = "mnuAutoSync"
        Me.mnuAutoSync.Size = New System.Drawing.Size(195, 22)
        Me.mnuAutoSync.Text = "AutoSync Transactions"
        Me.mnuAutoSync.Visible = False
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(192, 6)
        '
        'mnuPrintLedger
        '
        Me.mnuPrintLedger.Name = "mnuPrintLedger"
        Me.mnuPrintLedger.Size = New System.Drawing.Size(195, 22)
        Me.mnuPrintLedger.Text = "P&rint Ledger"
        '
        'mnuTools
        '
        Me.mnuTools.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuBudMgr, Me.mnuActMgr, Me.mnuRecon, Me.mnuHistory, Me.ToolStripSeparator4, Me.mnuCalculator})
        Me.mnuTools.Margin = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.mnuTools.Name = "mnuTools"
        Me.mnuTools.Size = New System.Drawing.Size(48, 20)
        Me.mnuTools.Text = "Too&ls"
        '
        'mnuBudMgr
        '
        Me.mnuBudMgr.Name = "mnuBudMgr"
        Me.mnuBudMgr.Size = New System.Drawing.Size(169, 22)
        Me.mnuBudMgr.Text = "&Budget Manager"
        '
        'mnuActMgr
        '
        Me.mnuActMgr.Name = "mnuActMgr"
        Me.mnuActMgr.Size = New System.Drawing.Size(169, 22)
        Me.mnuActMgr.Text = "&Account Manager"
        '
        'mnuRecon
        '
        Me.mnuRecon.Name = "mnuRecon"
        Me.mnuRecon.Size = New System.Drawing.Size(169, 22)
        Me.mnuRecon.Text = "&Reconciliation"
        '
        'mnuHistory
        '
        Me.mnuHistory.Name = "mnuHistory"
        Me.mnuHistory.Size = New System.Drawing.Size(169, 22)
        Me.mnuHistory.Text = "&History Analysis"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(166, 6)
        '
        'mnuCalculator
        '
        Me.mnuCalculator.Name = "mnuCalculator"
        Me.mnuCalculator.Size = New System.Drawing.Size(169, 22)
        Me.mnuCalculator.Text = "&Calculator (F8)"
        '
        'mnuWindow
        '
        Me.mnuWindow.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCloseAll})
        Me.mnuWindow.Margin = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.mnuWindow.Name = "mnuWindow"
        Me.mnuWindow.Size = New System.Drawing.Size(63, 20)
        Me.mnuWindow.Text = "&Window"
        '
        'mnuCloseAll
        '
        Me.mnuCloseAll.Name = "mnuCloseAll"
        Me.mnuCloseAll.Size = New System.Drawing.Size(168, 22)
        Me.mnuCloseAll.Text = "C&lose all windows"
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuManual, Me.mnuProcess, Me.mnuFAQ, Me.ToolStripSeparator5, Me.mnuIntro, Me.mnuAbout})
        Me.mnuHelp.Margin = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(44, 20)
        Me.mnuHelp.Text = "&Help"
        '
        'mnuManual
        '
        Me.mnuManual.Name = "mnuManual"
        Me.mnuManual.Size = New System.Drawing.Size(165, 22)
        Me.mnuManual.Text = "&User Manual"
        '
        'mnuProcess
        '
        Me.mnuProcess.Name = "mnuProcess"
        Me.mnuProcess.Size = New System.Drawing.Size(165, 22)
        Me.mnuProcess.Text = "&Process Flow"
        '
        'mnuFAQ
        '
        Me.mnuFAQ.Name = "mnuFAQ"
        Me.mnuFAQ.Size = New System.Drawing.Size(165, 22)
        Me.mnuFAQ.Text = "&FAQs"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(162, 6)
        '
        'mnuIntro
        '
        Me.mnuIntro.Name = "mnuIntro"
        Me.mnuIntro.Size = New System.Drawing.Size(165, 22)
        Me.mnuIntro.Text = "&Intro Screen"
        '
        'mnuAbout
        '
        Me.mnuAbout.Name = "mnuAbout"
        Me.mnuAbout.Size = New System.Drawing.Size(165, 22)
        Me.mnuAbout.Text = "&About 3D Budget"
        '
        'tsCommand
        '
        Me.tsCommand.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsCommand.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbSwitchDown, Me.tsbPostTrans, Me.tsbActMgr, Me.tsbBudMgr, Me.tsbRecon, Me.tsbTransSrch, Me.tslChecking, Me.tslCredit, Me.tslBudget, Me.tsbDonate})
        Me.tsCommand.Location = New System.Drawing.Point(104, 24)
        Me.tsCommand.Name = "tsCommand"
        Me.tsCommand.Padding = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.tsCommand.Size = New System.Drawing.Size(764, 25)
        Me.tsCommand.TabIndex = 13
        Me.tsCommand.Visible = False
        '
        'tsbSwitchDown
        '
        Me.tsbSwitchDown.AutoSize = False
        Me.tsbSwitchDown.BackColor = System.Drawing.SystemColors.Control
        Me.tsbSwitchDown.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSwitchDown.Image = CType(resources.GetObject("tsbSwitchDown.Image"), System.Drawing.Image)
        Me.tsbSwitchDown.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbSwitchDown.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSwitchDown.Margin = New System.Windows.Forms.Padding(0, 3, 20, 3)
        Me.tsbSwitchDown.Name = "tsbSwitchDown"
        Me.tsbSwitchDown.Size = New System.Drawing.Size(18, 18)
        Me.tsbSwitchDown.ToolTipText = "Switch to left panel buttons"
        '
        'tsbPostTrans
        '
        Me.tsbPostTrans.BackColor = System.Drawing.Color.SteelBlue
        Me.tsbPostTrans.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbPostTrans.Image = CType(resources.GetObject("tsbPostTrans.Image"), System.Drawing.Image)
        Me.tsbPostTrans.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPostTrans.Margin = New System.Windows.Forms.Padding(0, 1, 12, 2)
        Me.tsbPostTrans.Name = "tsbPostTrans"
        Me.tsbPostTrans.Size = New System.Drawing.Size(23, 22)
        Me.tsbPostTrans.Text = "Post"
        Me.tsbPostTrans.ToolTipText = "Post transactions"
        '
        'tsbActMgr
        '
        Me.tsbActMgr.BackColor = System.Drawing.Color.IndianRed
        Me.tsbActMgr.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbActMgr.Image = CType(resources.GetObject("tsbActMgr.Image"), System.Drawing.Image)
        Me.tsbActMgr.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbActMgr.Margin = New System.Windows.Forms.Padding(0, 1, 12, 2)
        Me.tsbActMgr.Name = "tsbActMgr"
        Me.tsbActMgr.Size = New System.Drawing.Size(23, 22)
        Me.tsbActMgr.Text = "Accounts"
        Me.tsbActMgr.ToolTipText = "Open Account Manager"
        '
        'tsbBudMgr
        '
        Me.tsbBudMgr.BackColor = System.Drawing.Color.OliveDrab
        Me.tsbBudMgr.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbBudMgr.Image = CType(resources.GetObject("tsbBudMgr.Image"), System.Drawing.Image)
        Me.tsbBudMgr.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbBudMgr.Margin = New System.Windows.Forms.Padding(0, 1, 12, 2)
        Me.tsbBudMgr.Name = "tsbBudMgr"
        Me.tsbBudMgr.Size = New System.Drawing.Size(23, 22)
        Me.tsbBudMgr.Text = "Budget"
        Me.tsbBudMgr.ToolTipText = "Open Budget Manager"
        '
        'tsbRecon
        '
        Me.tsbRecon.BackColor = System.Drawing.Color.SandyBrown
        Me.tsbRecon.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbRecon.Image = CType(resources.GetObject("tsbRecon.Image"), System.Drawing.Image)
        Me.tsbRecon.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbRecon.Margin = New System.Windows.Forms.Padding(0, 1, 12, 2)
        Me.tsbRecon.Name = "tsbRecon"
        Me.tsbRecon.Size = New System.Drawing.Size(23, 22)
        Me.tsbRecon.Text = "Reconcile"
        Me.tsbRecon.ToolTipText = "Perform periodic budget reconciliation"
        '
        'tsbTransSrch
        '
        Me.tsbTransSrch.BackColor = System.Drawing.Color.DarkOrange
        Me.tsbTransSrch.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbTransSrch.Image = CType(resources.GetObject("tsbTransSrch.Image"), System.Drawing.Image)
        Me.tsbTransSrch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbTransSrch.Margin = New System.Windows.Forms.Padding(0, 1, 12, 2)
        Me.tsbTransSrch.Name = "tsbTransSrch"
        Me.tsbTransSrch.Size = New System.Drawing.Size(23, 22)
        Me.tsbTransSrch.Text = "Search"
        Me.tsbTransSrch.ToolTipText = "Search for transactions"
        '
        'tslChecking
        '
        Me.tslChecking.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tslChecking.Margin = New System.Windows.Forms.Padding(70, 1, 0, 2)
        Me.tslChecking.Name = "tslChecking"
        Me.tslChecking.Size = New System.Drawing.Size(65, 22)
        Me.tslChecking.Text = "Checking: "
        '
        'tslCredit
        '
        Me.tslCredit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tslCredit.Margin = New System.Windows.Forms.Padding(15, 1, 0, 2)
        Me.tslCredit.Name = "tslCredit"
        Me.tslCredit.Size = New System.Drawing.Size(46, 22)
        Me.tslCredit.Text = "Credit: "
        '
        'tslBudget
        '
        Me.tslBudget.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tslBudget.Margin = New System.Windows.Forms.Padding(15, 1, 0, 2)
        Me.tslBudget.Name = "tslBudget"
        Me.tslBudget.Size = New System.Drawing.Size(52, 22)
        Me.tslBudget.Text = "Budget: "
        '
        'tsbDonate
        '
        Me.tsbDonate.BackColor = System.Drawing.Color.Yellow
        Me.tsbDonate.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbDonate.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDonate.Margin = New System.Windows.Forms.Padding(60, 1, 12, 2)
        Me.tsbDonate.Name = "tsbDonate"
        Me.tsbDonate.Size = New System.Drawing.Size(51, 22)
        Me.tsbDonate.Text = "Donate"
        Me.tsbDonate.ToolTipText = "Make donation"
        Me.tsbDonate.Visible = False
        '
        'MainScreen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(868, 502)
        Me.Controls.Add(Me.tsCommand)
        Me.Controls.Add(Me.pnlComBtns)
        Me.Controls.Add(Me.msMain)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.msMain
        Me.Name = "MainScreen"
        Me.Text = "3D Budget"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.pnlComBtns.ResumeLayout(False)
        Me.pnlComBtns.PerformLayout()
        Me.msMain.ResumeLayout(False)
        Me.msMain.PerformLayout()
        Me.tsCommand.ResumeLayout(False)
        Me.tsCommand.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cbtPostTrans As System.Windows.Forms.Button
    Friend WithEvents cbtBudMgr As System.Windows.Forms.Button
    Friend WithEvents cbtActMgr As System.Windows.Forms.Button
    Friend WithEvents cbtRecon As System.Windows.Forms.Button
    Friend WithEvents cbtTransSrch As System.Windows.Forms.Button
    Friend WithEvents pnlComBtns As System.Windows.Forms.Panel
    Friend WithEvents msMain As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNew As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuChange As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAppMgmt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuChgPass As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLicense As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuArchive As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuTrans As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPostTran As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuChangeTran As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDocSrch As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUpload As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuQIF As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuQFX As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOFX As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTXT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuPrintLedger As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTools As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuWindow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBudMgr As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuActMgr As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRecon As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHistory As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuCalculator As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuManual As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProcess As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFAQ As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuIntro As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCloseAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUpgrade As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cbtReduce As System.Windows.Forms.Button
    Friend WithEvents cbtSwitchUp As System.Windows.Forms.Button
    Friend WithEvents cbtExpand As System.Windows.Forms.Button
    Friend WithEvents tsCommand As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbPostTrans As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbActMgr As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbBudMgr As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbRecon As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbTransSrch As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSwitchDown As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuAutoSync As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblBudgBal As System.Windows.Forms.Label
    Friend WithEvents lblCredBal As System.Windows.Forms.Label
    Friend WithEvents lblCheckBal As System.Windows.Forms.Label
    Friend WithEvents lblBudget As System.Windows.Forms.Label
    Friend WithEvents lblCredit As System.Windows.Forms.Label
    Friend WithEvents lblChecking As System.Windows.Forms.Label
    Friend WithEvents tslChecking As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tslCredit As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tslBudget As System.Windows.Forms.ToolStripLabel
    Friend WithEvents mnuBackup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDonation As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cbtDonate As System.Windows.Forms.Button
    Friend WithEvents tsbDonate As System.Windows.Forms.ToolStripButton

End Class
