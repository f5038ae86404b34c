' Runs the main MDI window of a budgeting application. At load it seeds shared and per-user
' settings files from templates and works through first-run, trial, update-check, donation and
' intro prompts. It then either initializes a new budget version or opens one through a chain of
' picker, path-check and password dialogs. Every path that replaces the shared connection in
' PublicVariables first closes all MDI children that may still use the old one. Menu, button and
' toolstrip handlers open child windows, mostly reusing an instance already open. UpdateBalances
' refreshes the three summary totals and then CheckAlerts, which shows, updates or disposes the
' low-balance alert windows held in two fields.
Imports System.IO
Imports System.Data.OleDb

Public Class MainScreen

    ''' <summary>
    ''' Set to True by InitializeNew when its setup dialog is not confirmed. Each caller clears it
    ''' to False before calling InitializeNew and reads it afterward to decide whether to exit,
    ''' restore the kept connection or show the picker again.
    ''' </summary>
    Dim CancelAction As Boolean

    ''' <summary>
    ''' Title prefix. Every title is built as HeaderText, a space, then the version name, and
    ''' mnuChgPass_Click relies on that exact layout to cut the version name back out of Text.
    ''' </summary>
    Dim HeaderText As String = "3D Budget --"
    ''' <summary>
    ''' One ToolTip shared by the command buttons and the balance labels; UpdateBalances resets the
    ''' label tips to the current amounts.
    ''' </summary>
    Dim tips As New ToolTip
    ''' <summary>
    ''' Designer captions of the six command buttons, captured at load because AdjustCommandBtns
    ''' blanks them at width 60 and must restore them at the wider sizes.
    ''' </summary>
    Dim PostText, AcctText, BudgText, ReconText, SearchText, DonateText As String
    'DONATE.  Search for DONATE to find all the places where code needs insertion or deletion when the donation requests are put into effect or (probably) eliminated.

    Dim ShowAlerts As New AcctAlerts
    ''' <summary>
    ''' Both alert fields start as parentless instances, so IsMdiChild stays False until CheckAlerts
    ''' first gives one a parent; CheckAlerts swaps in new instances rather than reusing disposed
    ''' ones.
    ''' </summary>
    Dim ShowCatAlerts As New CategAlerts

    '-Startup code and associated routines

    Private Sub MainWindow_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Passed to CheckAppVers and written as AppVers when the shared config file is first
        ' created.
        Dim CurrentVrs As String = "2.2.7"
        Dim CurrentDir, SupportFilePath, ConfigPath, UserConfigPath As String

        ' Captured before any call to AdjustCommandBtns can clear them.
        PostText = cbtPostTrans.Text
        AcctText = cbtActMgr.Text
        BudgText = cbtBudMgr.Text
        ReconText = cbtRecon.Text
        SearchText = cbtTransSrch.Text
        DonateText = cbtDonate.Text

        tips.SetToolTip(cbtPostTrans, "Post transactions")
        tips.SetToolTip(cbtActMgr, "Open Account Manager")
        tips.SetToolTip(cbtBudMgr, "Open Budget Manager")
        tips.SetToolTip(cbtRecon, "Perform periodic budget reconciliation")
        tips.SetToolTip(cbtTransSrch, "Search for transactions")
        tips.SetToolTip(cbtDonate, "Make donation")
        tips.SetToolTip(cbtReduce, "Reduce the width of the left panel")
        tips.SetToolTip(cbtExpand, "Expand the width of the left panel")
        tips.SetToolTip(cbtSwitchUp, "Switch to top toolstrip")

        ' A tip appears after a hover of about 400 milliseconds and stays up for 10 seconds.
        tips.AutomaticDelay = 400
        tips.AutoPopDelay = 10000


        'Perform some necessary initializations which are not version-specific.

        CurrentDir = Directory.GetCurrentDirectory.ToString
        ' Templates and support files are resolved against the process's current working
        ' directory.
        pblBlankDBFile = CurrentDir & "\Reference\BlankDatabase.mdb"
        pblSupportPath = CurrentDir & "\Support"
        ConfigPath = CurrentDir & "\Reference\AppConfig.txt"
        UserConfigPath = CurrentDir & "\Reference\UserConfig.txt"
        ' The shared AppConfig copy lives under the all-users application data folder;
        ' SupportFilePath is reused below for the per-user folder.
        SupportFilePath = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData).ToString & "\3DBudget"
        pblConfigFile = SupportFilePath & "\AppConfig.txt"

        'Create hidden directory hierarchy in the system for recording and managing the updates.
        If Not File.Exists(pblConfigFile) Then
            ' The folder is created only when it is absent, because File.Copy below needs its
            ' target folder to exist.
            If Not Directory.Exists(SupportFilePath) Then
                Directory.CreateDirectory(SupportFilePath)
            End If
            ' Copying happens only when the target is missing, so settings written in earlier runs
            ' are not replaced by the template.
            File.Copy(ConfigPath, pblConfigFile)
            'Initialize version settings
            UpdateSettingsFile("AppVers", "", CurrentVrs, 3, False, pblConfigFile)
        End If

        'Prepare to refer to user specific settings
        SupportFilePath = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData).ToString & "\3DBudget"

        ' Per-user settings, including the encoded InitDate, DefaultVersion and the per-version
        ' entries that GetDBPath and OpenVers read.
        pblUsrConfigFile = SupportFilePath & "\UserConfig.txt"
        If Not File.Exists(pblUsrConfigFile) Then
            If Not Directory.Exists(SupportFilePath) Then
                Directory.CreateDirectory(SupportFilePath)
            End If
            ' Same copy-if-missing rule as the shared file, seeded from the UserConfig template.
            File.Copy(UserConfigPath, pblUsrConfigFile)
        End If

        Dim ShowIntro As String
        Dim RegInfo() As String
        Dim DaysLeft, VrsCheckDays, DayBetDonate As Integer
        ' Periods(5) declares six elements, indexes 0 through 5, which are published to other
        ' forms through pblPeriods.
        Dim Periods(5) As String
        Periods(0) = "Daily"
        Periods(1) = "Weekly"
        Periods(2) = "Biweekly"
        Periods(3) = "Semi-monthly"
        Periods(4) = "Monthly"
        Periods(5) = "Yearly"
        pblPeriods = Periods

        'Optional progression through update phases as versions change. Check for major changes.
        CheckAppVers(CurrentVrs)

        '-Check for status issues with the Application -----

        'Check for FirstRun and handle development of UserSettings and AppSettings file.
        'Status of files from previous installations should NOT be assumed to be unchanged.
        If ReadSettingsFile("FirstRun", "", 3, pblConfigFile) <> "FALSE" Then
            ' Any value other than FALSE, including a missing key, counts as a first run. FirstRun
            ' stays non-FALSE until it is set to FALSE near the end of load, so quitting from a
            ' dialog in between makes the next launch repeat this setup.
            UpdateSettingsFile("FirstRun", "", "TRUE", 3, False, pblConfigFile)
            UpdateSettingsFile("ShowPrompt", "", "TRUE", 3, False, pblConfigFile)
            UpdateSettingsFile("ShowIntro", "", "TRUE", 3, False, pblConfigFile)
            UpdateSettingsFile("TipNumber", "", "0", 3, False, pblConfigFile)

            ' Seeds the update-check bookkeeping that the registered branch below reads.
            UpdateSettingsFile("LastVrsCheck", "", Today.ToString, 3, False, pblConfigFile)
            UpdateSettingsFile("CheckVers", "", "TRUE", 3, False, pblConfigFile)
            UpdateSettingsFile("AutoChkVers", "", "FALSE", 3, False, pblConfigFile)

            Dim InitDate As String
            'InitDate is expected initiallly to be able to be read from the UserConfig file.  If it isn't found there,
            ' today's date is saved in the UserConfig file and in the AppConfig file which is shared.
            InitDate = DecodeConfig(ReadSettingsFile(EncodeConfig("InitDate"), "", 3, pblUsrConfigFile))

            ' A date already stored in the user file is reused, so the trial countdown below
            ' starts from that date rather than from today. Today is written to both files only
            ' when no readable date is found.
            If Not IsDate(InitDate) Then
                UpdateSettingsFile("InitDate", "", Today.ToString, 3, False, pblConfigFile)
                UpdateSettingsFile(EncodeConfig("InitDate"), "", EncodeConfig(Today.ToString), 3, False, pblUsrConfigFile)
            Else
                UpdateSettingsFile("InitDate", "", InitDate, 3, False, pblConfigFile)
            End If


            ' Seal stays FALSE, which keeps the trial branch below active on later launches.
            UpdateSettingsFile("Seal", "", "FALSE", 3, False, pblConfigFile)
            UpdateSettingsFile("License", "", "30-day Trial", 3, False, pblConfigFile)

            UpdateSettingsFile("Donated", "", "FALSE", 3, False, pblConfigFile)
            ' DonationAsked is set about three months into the future, so the day count below
            ' starts near -90. The first donation dialog waits until that count passes 30, roughly
            ' four months after the first run.
            UpdateSettingsFile("DonationAsked", "", Today.AddMonths(3).ToString, 3, False, pblConfigFile)
            UpdateSettingsFile("AskDonation", "", "TRUE", 3, False, pblConfigFile)

            'Get User Info
            Dim UserInfo As New GetUserInfo
            ' Canceling ends the process before FirstRun is set to FALSE, so the whole first-run
            ' block runs again on the next launch.
            UserInfo.ShowDialog()
            If UserInfo.DialogResult = DialogResult.Cancel Then
                End
            End If
        End If

        If Not ReadSettingsFile("Seal", "", 3, pblConfigFile) = "TRUE" Then
            ' Counts down from 30 days. Example: an InitDate 20 days ago gives 30 - 20 = 10, which
            ' is under 15, so the dialog opens with 10. At 40 days the count is -10, and the
            ' dialog still receives that negative number.
            DaysLeft = 30 - Today.Subtract(CDate(ReadSettingsFile("InitDate", "", 3, pblConfigFile))).Days

            If DaysLeft < 15 Then
                Dim TrialVerify As New TrialOrRegister
                TrialVerify.GetInput(DaysLeft)
                TrialVerify.ShowDialog()
                ' Either an expired trial or a canceled dialog ends the process with End, before
                ' any version is opened.
                If TrialVerify.Expired Or TrialVerify.DialogResult = DialogResult.Cancel Then
                    End
                End If
            End If
        Else 'Only check for updates if registered
            ' Reached only when Seal is TRUE.
            Dim VrsCheckDate As String = ReadSettingsFile("LastVrsCheck", "", 3, pblConfigFile)
            'Make sure no errors in file for first check
            If IsDate(VrsCheckDate) Then
                VrsCheckDays = Today.Subtract(CDate(VrsCheckDate)).Days
            Else
                ' An unreadable date is treated as 100 days, which exceeds the 30-day threshold
                ' and forces a check.
                VrsCheckDays = 100
            End If
            If VrsCheckDays > 30 Then
                ' With AutoChkVers set to TRUE the check runs directly, without the confirming
                ' dialog.
                If ReadSettingsFile("AutoChkVers", "", 3, pblConfigFile) = "TRUE" Then
                    CheckForUpgrades()
                Else
                    ' The check dialog is shown unless the user set CheckVers to FALSE, and even
                    ' then once more than a year has passed. Example: 200 days with CheckVers
                    ' FALSE shows nothing; 400 days shows the dialog.
                    If Not (ReadSettingsFile("CheckVers", "", 3, pblConfigFile) = "FALSE") Or VrsCheckDays > 365 Then
                        Dim CheckLatest As New CheckLatestVers
                        CheckLatest.ShowDialog()
                    End If
                End If
            End If
        End If

        ' Donors never see the donate buttons or the periodic request; for everyone else both
        ' buttons are made visible here.
        If ReadSettingsFile("Donated", "", 3, pblConfigFile) <> "TRUE" Then
            cbtDonate.Visible = True 'DONATE.  Search for DONATE to find all the places where code needs insertion or deletion when the donation requests are put into effect or (probably) eliminated.
            tsbDonate.Visible = True
            Dim DonationAsked As String = ReadSettingsFile("DonationAsked", "", 3, pblConfigFile)
            If IsDate(DonationAsked) Then
                DayBetDonate = Today.Subtract(CDate(DonationAsked)).Days
            Else
                ' As above, an unreadable date becomes 100, so the request is due.
                DayBetDonate = 100
            End If
            If DayBetDonate > 30 Then
                ' An opt-out through AskDonation = FALSE holds only up to 400 days since the last
                ' request.
                If Not (ReadSettingsFile("AskDonation", "", 3, pblConfigFile) = "FALSE") Or DayBetDonate > 400 Then
                    Dim ShowDonations As New Donate
                    ShowDonations.ShowDialog()
                End If
            End If
        End If

        ShowIntro = ReadSettingsFile("ShowIntro", "", 3, pblConfigFile)
        ' A missing key or any value other than FALSE shows the intro.
        If ShowIntro <> "FALSE" Then
            Dim ShowInfo As New Intro
            ShowInfo.ShowDialog()
            ' Only the opt-out is recorded here; turning the intro back on is done through
            ' mnuIntro_Click.
            If ShowInfo.chbDontShow.Checked Then
                UpdateSettingsFile("ShowIntro", "", "FALSE", 3, False, pblConfigFile)
            End If
        End If

        If ReadSettingsFile("FirstRun", "", 3, pblConfigFile) <> "FALSE" Then
            ' FirstRun is cleared before InitializeNew. A canceled initialization therefore leads
            ' to the normal branch on the next launch, where the version picker offers Initialize
            ' New, as the closing message says.
            UpdateSettingsFile("FirstRun", "", "FALSE", 3, False, pblConfigFile)
            'Want the application to shut down if first initialization is not done properly.
            CancelAction = False
            ' InitializeNew sets CancelAction to True when its setup dialog is not confirmed with
            ' OK.
            InitializeNew()
            If CancelAction = True Then
                MsgBox("Application closing." & vbLf & vbLf & _
                       "You must initialize a budget version to use 3D Budget." & vbLf & vbLf & _
                       "To relaunch the application, select Start -> Programs -> 3D Budget," & vbLf & _
                       "and then choose 'Initialize New' in the first screen.", _
                       MsgBoxStyle.Exclamation, "First Initialization Cancelled")
                End
                Exit Sub
            End If
        Else
            ' The six entries follow the argument order that MainWindow_Closing gives
            ' SaveWinSettings: state, X, Y, width, height and command-button location.
            RegInfo = GetWinSettings("MN", "#Main#")
            Dim WinState As String = RegInfo(0)
            Dim WinLocX As String = RegInfo(1)
            Dim WinLocY As String = RegInfo(2)
            Dim WinWdth As String = RegInfo(3)
            Dim WinHt As String = RegInfo(4)
            Dim CmdBtnLoc As String = RegInfo(5)
            'Check that saved screen location is usable for the current screen.
            If Not WinLocX = "" And Not WinLocY = "" Then
                ' Size and position are restored only when the saved top-left corner falls inside
                ' the primary screen's working area. Example: X = 2000 on a 1920-pixel-wide area
                ' is rejected, and the designer placement stays.
                If CInt(WinLocX) < Screen.PrimaryScreen.WorkingArea.Width And CInt(WinLocY) < Screen.PrimaryScreen.WorkingArea.Height Then
                    Me.Location = New Point(CInt(WinLocX), CInt(WinLocY))
                    Me.Width = CInt(WinWdth)
                    Me.Height = CInt(WinHt)
                End If
            End If

            If Not WinState = "" Then
                ' A saved Minimized state matches no case, so the window opens in its designer
                ' state.
                Select Case WinState
                    Case "Normal"
                        WindowState = FormWindowState.Normal
                    Case "Maximized"
                        WindowState = FormWindowState.Maximized
                End Select
            End If

            ' The saved value is either Top or L followed by the panel width. Substring(1) drops
            ' the L, so L90 restores a 90-pixel panel.
            If CmdBtnLoc = "Top" Then
                pnlComBtns.Visible = False
                tsCommand.Visible = True
            ElseIf Not CmdBtnLoc = "" Then
                AdjustCommandBtns(CInt(CmdBtnLoc.Substring(1)))
            End If

            'Open the default budget version or open the Select Version sub.
            Dim DefaultVers As String = ""
            ' An empty default means the user has to pick a version. Both calls pass False for
            ' CancelAllowed, so canceling at this point exits the application.
            DefaultVers = ReadSettingsFile("DefaultVersion", "", 2, pblUsrConfigFile)
            If DefaultVers = "" Then
                GetVers(False)
            Else
                GetDBPath(DefaultVers, False)
            End If

        End If
    End Sub
    ''' <summary>
    ''' Shows the version picker and routes its result. Cancel returns when CancelAllowed and
    ''' otherwise ends the process; Retry runs InitializeNew; any other result passes the chosen
    ''' name to GetDBPath. GetVers, GetDBPath and GetPassword call back into each other until a
    ''' version is opened or the process ends, so each failed step returns the user to this picker.
    ''' </summary>
    Private Sub GetVers(ByVal CancelAllowed As Boolean)
        Dim SelectVersion As New SelectVers(pblVersionName)
        ' Assigned only when CancelAllowed is True and read only under the same condition, to
        ' restore the connection that was current before a canceled initialization.
        Dim KeptConnection As OleDb.OleDbConnection
        If CancelAllowed Then
            KeptConnection = pblConnectionObject
        Else
            ' When canceling cannot return to an open version, the button is relabeled Exit to
            ' match the End below.
            SelectVersion.cbtCancel.Text = "Exit"
        End If
        SelectVersion.ShowDialog()
        If SelectVersion.DialogResult = DialogResult.Cancel Then
            If CancelAllowed Then Exit Sub
            End
        End If
        If SelectVersion.DialogResult = DialogResult.Retry Then
            CancelAction = False
            InitializeNew()
            ' After a canceled initialization, the previous connection and its special IDs are put
            ' back when there was one, and the picker is shown again.
            If CancelAction = True Then
                If CancelAllowed Then
                    PublicVariables.pblConnectionObject = KeptConnection
                    GetSpecialIDs()
                End If
                GetVers(CancelAllowed)
            End If
        Else
            GetDBPath(SelectVersion.SelectedVers, CancelAllowed)
        End If


    End Sub
    ''' <summary>
    ''' Looks up the file path stored for DesiredVers in the user config. It goes on to the password
    ''' step only when the file exists and its base name equals the version name; otherwise it
    ''' explains the problem and returns to the picker.
    ''' </summary>
    Private Sub GetDBPath(ByVal DesiredVers As String, ByVal CancelAllowed As Boolean)
        Dim ActiveBudg, SRName As String
        ActiveBudg = ReadSettingsFile("BudgetVersion", DesiredVers, 3, pblUsrConfigFile)
        ' Keeps the text after the last backslash or slash. When neither is present,
        ' LastIndexOfAny gives -1 and the whole string is kept.
        SRName = ActiveBudg.Substring(ActiveBudg.LastIndexOfAny({"\"c, "/"c}) + 1)
        Dim DotPos As Integer = SRName.LastIndexOf(".")
        ' Cuts the extension, at most four characters from the last dot. Example: Budgets\Home.mdb
        ' gives Home.mdb, DotPos is 4, Math.Min(4, 4) = 4, and Home is left.
        If DotPos >= 0 Then SRName = SRName.Remove(DotPos, Math.Min(4, SRName.Length - DotPos))
        'If not found or file name doesn't match version name, get version and try again.
        If ActiveBudg = "" Or Not File.Exists(ActiveBudg) Or Not SRName = DesiredVers Then
            MsgBox("Database path missing or invalid for " & DesiredVers & "." & vbLf & _
                   "Please Browse to find the correct file path, or select another version, or initialize a new version." & _
                   vbLf & vbLf & _
                   "Note that the name of the database file must match the name of the version.  " & _
                   "If the name has been corrupted for some reason, first manually change it back (through Windows Explorer) to match the version name " & _
                   "and then do the Browse step above.", MsgBoxStyle.Critical, "Database path missing")
            GetVers(CancelAllowed)
        Else
            GetPassword(ActiveBudg, DesiredVers, CancelAllowed)
        End If
    End Sub
    ''' <summary>
    ''' Builds a separate connection to the chosen file only for the password dialog. Cancel ends
    ''' the process, Retry returns to the picker, and any other result opens the version through
    ''' OpenVers, which creates its own connection.
    ''' </summary>
    Private Sub GetPassword(ByVal DBPathString As String, ByVal DesiredVers As String, ByVal CancelAllowed As Boolean)
        Dim SecureConnect As New OleDb.OleDbConnection("provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & DBPathString)
        Dim Password As New PasswordEntry(DesiredVers, SecureConnect)
        Password.ShowDialog()
        If Password.DialogResult = DialogResult.Cancel Then
            End
        End If
        If Password.DialogResult = DialogResult.Retry Then
            GetVers(CancelAllowed)
        Else
            OpenVers(DBPathString, DesiredVers)
        End If
    End Sub
    ''' <summary>
    ''' Makes DesiredVers the active version. It closes every MDI child, replaces
    ''' pblConnectionObject, resets pblCash and pblEarlyInc, runs CheckDBVers and records the
    ''' default version. It then loads the negative-expense warning flag, retitles the window and
    ''' refreshes special IDs, budget and balances, so every later step sees the new connection.
    ''' </summary>
    Private Sub OpenVers(ByVal DBPathString As String, ByVal DesiredVers As String)

        Dim Index As Integer = 0

        'Close any open pages before resetting pblConnectionObject
        For Index = 0 To MdiChildren.Length - 1
            ' Closing a child removes it from MdiChildren, so index 0 is closed on each pass; the
            ' loop count is fixed from the length when the loop starts.
            MdiChildren(0).Close()
        Next Index

        PublicVariables.pblConnectionObject = New OleDb.OleDbConnection("provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & DBPathString)
        pblVersionName = DesiredVers
        PublicVariables.pblCash = 0
        PublicVariables.pblEarlyInc = 0
        'Programatic checks for corruption and required changes
        CheckDBVers(DBPathString)

        ' Records DesiredVers under DefaultVersion in the user file, which load reads back to
        ' reopen this version on the next launch.
        UpdateSettingsFile("DefaultVersion", DesiredVers, "", 2, False, pblUsrConfigFile)

        ' Only an explicit No turns the warning off; a missing entry leaves it on.
        If ReadSettingsFile("WarnNegExpense", pblVersionName, 3, pblUsrConfigFile) = "No" Then
            pblWarnNegExp = False
        Else
            pblWarnNegExp = True
        End If

        Text = HeaderText & " " & pblVersionName


        GetSpecialIDs()

        UpdateBudget()
        'Update the summary balances on the screen.
        UpdateBalances()
    End Sub
    ''' <summary>
    ''' Saves the layout that load restores: L plus the panel width while the side panel is showing,
    ''' otherwise Top. Example: a 75-pixel panel is saved as L75.
    ''' </summary>
    Private Sub MainWindow_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Dim CmdBtnWdth As String
        If pnlComBtns.Visible Then
            CmdBtnWdth = "L" & pnlComBtns.Width.ToString
        Else
            CmdBtnWdth = "Top"
        End If
        SaveWinSettings("MN", "#Main#", WindowState.ToString, Location.X.ToString, Location.Y.ToString, Me.Width.ToString, Me.Height.ToString, CmdBtnWdth)
    End Sub
    ''' <summary>
    ''' Closes all children and runs the Initialize dialog. On OK it retitles the window, refreshes
    ''' from the newly set version and offers the first reconciliation. Any other result only sets
    ''' CancelAction, so the caller decides what to restore.
    ''' </summary>
    Private Sub InitializeNew()

        Dim FormIndex As Integer = 0

        'Close any open pages before resetting pblConnectionObject
        For FormIndex = 0 To MdiChildren.Length - 1
            MdiChildren(0).Close()
        Next FormIndex

        Dim Setup As New Initialize
        Setup.ShowDialog()

        If Setup.DialogResult = DialogResult.OK Then
            Text = HeaderText & " " & PublicVariables.pblVersionName
            GetSpecialIDs()
            UpdateBudget()
            'Update the summary balances on the screen.
            UpdateBalances()
            Dim ReconToDo As MsgBoxResult = MsgBox("The next recommended step is to balance(reconcile) your new budget.  " & _
                   "Reconciliation is an activity that you should carry out monthly to keep the budget in sync with reality.  " & _
                   "In this first reconciliation, your objective is to adjust allocations to achieve a comfortable level of Free Assets.  " & _
                   "This step is optional now but recommended very soon." & vbLf & vbLf & _
                   "Do you want to proceed to the Reconciliation?", MsgBoxStyle.YesNo, "Proceed to Reconciliation?")
            'Must be at least one category before can do reconciliation entry
            If ReconToDo = MsgBoxResult.Yes Then
                Dim ReconEntry As New ReconEntry
                ' GetInput receives True here and False from Recon_Click.
                ReconEntry.GetInput(True)
                ReconEntry.ShowDialog()
                If ReconEntry.DialogResult = DialogResult.OK Then
                    Dim ReconView As New ReconMain
                    ReconView.GetInput(True)
                    ReconView.MdiParent = Me
                    ReconView.Show()
                ElseIf ReadSettingsFile("ShowPrompt", "", 3, pblConfigFile) = "TRUE" Then
                    Dim Begins As New BeginPrompt
                    Begins.MdiParent = Me
                    Begins.Show()
                End If
            ElseIf ReadSettingsFile("ShowPrompt", "", 3, pblConfigFile) = "TRUE" Then
                Dim Begins As New BeginPrompt
                Begins.MdiParent = Me
                Begins.Show()
            End If
        Else
            CancelAction = True
        End If

    End Sub

    '-----------------------MENU AND TOOLBAR EVENT HANDLERS-----------------

    Private Sub PostTrans_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtPostTrans.Click, mnuPostTran.Click, tsbPostTrans.Click
        ' Modal, so the main window is blocked until the posting dialog closes.
        Dim PostATran As New TransPost
        PostATran.ShowDialog()
    End Sub
    ''' <summary>
    ''' Single-instance pattern shared by several handlers. An open child with the same form name is
    ''' restored if minimized and brought to the front; otherwise a new instance is created as an
    ''' MDI child.
    ''' </summary>
    Private Sub BudMgr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtBudMgr.Click, mnuBudMgr.Click, tsbBudMgr.Click
        Dim BudgMgr As BudgetManager
        For Each ChildForm As Form In MdiChildren
            If ChildForm.Name = BudgetManager.Name Then
                If ChildForm.WindowState = FormWindowState.Minimized Then ChildForm.WindowState = FormWindowState.Normal
                ChildForm.BringToFront()
                Exit Sub
            End If
        Next ChildForm
        BudgMgr = New BudgetManager
        BudgMgr.MdiParent = Me
        BudgMgr.GetInput("ExpAll", False, 0D)
        BudgMgr.Show()
    End Sub
    ''' <summary>
    ''' Unlike the other managers, an open Account Manager is closed and replaced, so each click
    ''' opens a freshly loaded window.
    ''' </summary>
    Private Sub ActMgr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtActMgr.Click, mnuActMgr.Click, tsbActMgr.Click
        Dim AcctMgr As AcctManager
        ' MdiChildren returns an array copy, so closing a child inside this loop does not disturb
        ' the iteration.
        For Each ChildForm As Form In MdiChildren
            If ChildForm.Name = AcctManager.Name Then
                ChildForm.Close()
            End If
        Next ChildForm
        AcctMgr = New AcctManager
        AcctMgr.MdiParent = Me
        AcctMgr.Show()
    End Sub
    ''' <summary>
    ''' Closes any open reconciliation detail windows, then reuses an open ReconMain if there is
    ''' one. Otherwise a ReconEntry dialog confirmed with OK is needed before a new ReconMain opens.
    ''' </summary>
    Private Sub Recon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtRecon.Click, mnuRecon.Click, tsbRecon.Click

        'If any of the subforms for reconcilation are already open, close them
        For Each ChildForm As Form In MdiChildren
            If ChildForm.Name = ReconFreeCalc.Name Or _
               ChildForm.Name = ReconUnbExp.Name Or _
               ChildForm.Name = ReconUnbInc.Name Or _
               ChildForm.Name = ReconAccounts.Name Or _
               ChildForm.Name = ReconCategories.Name Or _
               ChildForm.Name = ReconHistory.Name Or _
               ChildForm.Name = ReconTBB.Name Or _
               ChildForm.Name = ReconUndistribInc.Name Then
                ChildForm.Close()
            End If
        Next ChildForm

        For Each ChildForm As Form In MdiChildren
            If ChildForm.Name = ReconMain.Name Then
                If ChildForm.WindowState = FormWindowState.Minimized Then ChildForm.WindowState = FormWindowState.Normal
                ChildForm.BringToFront()
                Exit Sub
            End If
        Next ChildForm

        Dim RecInit As New ReconEntry
        RecInit.GetInput(False)
        RecInit.ShowDialog()
        If RecInit.DialogResult = DialogResult.OK Then
            Dim ReconView As New ReconMain
            ReconView.GetInput(False)
            ReconView.MdiParent = Me
            ReconView.Show()
        End If

    End Sub
    ''' <summary>
    ''' Same restore-or-create pattern as the Budget Manager handler.
    ''' </summary>
    Private Sub cbtTransSrch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtTransSrch.Click, mnuDocSrch.Click, tsbTransSrch.Click
        Dim SrchTrans As TransSearch
        For Each ChildForm As Form In MdiChildren
            If ChildForm.Name = TransSearch.Name Then
                If ChildForm.WindowState = FormWindowState.Minimized Then ChildForm.WindowState = FormWindowState.Normal
                ChildForm.BringToFront()
                Exit Sub
            End If
        Next ChildForm
        SrchTrans = New TransSearch
        SrchTrans.MdiParent = Me
        SrchTrans.Show()
    End Sub
    ''' <summary>
    ''' Closes children and reruns version selection with canceling allowed. It reports a change
    ''' only when pblVersionName differs afterward, so canceling or reopening the same version stays
    ''' silent.
    ''' </summary>
    Private Sub mnuOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpen.Click
        Dim OldName As String = pblVersionName 'File name of prior version.  
        Dim Index As Integer = 0

        'Close any open pages before resetting pblConnectionObject
        For Index = 0 To MdiChildren.Length - 1
            MdiChildren(0).Close()
        Next Index

        GetVers(True)
        If Not pblVersionName = OldName Then
            MsgBox("Version changed.", MsgBoxStyle.Information, "Opened")
        End If
    End Sub
    Private Sub mnuNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNew.Click
        ' Kept so that a canceled initialization can put the previous version's connection back;
        ' InitializeNew itself closes the open children.
        Dim KeptConnection As OleDb.OleDbConnection = pblConnectionObject

        CancelAction = False
        InitializeNew()

        If CancelAction Then
            PublicVariables.pblConnectionObject = KeptConnection
            GetSpecialIDs()
        End If

    End Sub
    ''' <summary>
    ''' A successful copy leaves the new version active, so the title and totals are rebuilt from
    ''' pblVersionName afterward.
    ''' </summary>
    Private Sub mnuCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCopy.Click
        Dim Index As Integer = 0

        'Close any open pages before resetting pblConnectionObject
        For Index = 0 To MdiChildren.Length - 1
            MdiChildren(0).Close()
        Next Index

        Dim CopyVers As New CopyVers
        CopyVers.ShowDialog()

        If CopyVers.DialogResult = DialogResult.OK Then
            Text = HeaderText & " " & PublicVariables.pblVersionName
            GetSpecialIDs()

            UpdateBudget()
            'Update the summary balances on the screen.
            UpdateBalances()
            MsgBox("New version has been created and opened." & vbLf & "To return to the original version, select File > Open Version.", MsgBoxStyle.Information, "Copy complete")
        Else
            MsgBox("Version not changed", MsgBoxStyle.Information, "Action cancelled")
        End If
    End Sub
    Private Sub mnuBackup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBackup.Click
        Dim Backup As New BackupVers
        Backup.ShowDialog()
        ' Only a confirmed backup produces the message; any other result returns silently.
        If Backup.DialogResult = DialogResult.OK Then
            MsgBox("Your budget has been backed up." & vbLf & vbLf & _
            "If you ever have any issues with your current budget file, you can open this backup version " & _
            "by clicking 'Browse' in the initial 3D Budget Select Version window.  " & _
            "Note that this is not an automatic backup process.  You need to repeat this backup operation " & _
            "on whatever frequency you desire.", MsgBoxStyle.Information, "Backup complete")
        End If
    End Sub
    Private Sub mnuChange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuChange.Click
        Dim Index As Integer = 0

        'Close any open pages before resetting pblConnectionObject
        For Index = 0 To MdiChildren.Length - 1
            MdiChildren(0).Close()
        Next Index

        Dim NewName As New ChangeName
        NewName.ShowDialog()
        ' On OK only the title is rebuilt, from pblVersionName.
        If NewName.DialogResult = DialogResult.OK Then
            Text = HeaderText & " " & PublicVariables.pblVersionName
        End If
    End Sub
    ''' <summary>
    ''' End terminates the process directly rather than closing the form.
    ''' </summary>
    Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
        End
    End Sub
    Private Sub mnuPrintLedger_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrintLedger.Click
        ' The TransLog report receives Nothing, unlike the History report, which passes a DataSet
        ' it builds.
        Dim NoData As DataSet = Nothing
        Dim PrintLed As New PrintableFormat("TransLog", NoData)
        PrintLed.MdiParent = Me
        PrintLed.Show()
    End Sub
    Private Sub mnuChangeTran_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuChangeTran.Click
        ChangeTransaction(0)
    End Sub
    Private Sub mnuChgPass_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuChgPass.Click
        ' Recovers the version name from the title by skipping the 12 characters of HeaderText and
        ' the separating space. Example: a title of HeaderText, a space and Home yields Home.
        Dim PassChg As New PasswordChange(Text.Substring(HeaderText.Length + 1), PublicVariables.pblConnectionObject)
        PassChg.ShowDialog()
    End Sub
    Private Sub mnuArchive_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuArchive.Click
        Dim Index As Integer = 0

        'Close any open pages before resetting pblConnectionObject
        For Index = 0 To MdiChildren.Length - 1
            MdiChildren(0).Close()
        Next Index

        ' Only closes children and shows the range dialog; no balance refresh follows here.
        Dim ArchRange As New ArchiveRange
        ArchRange.ShowDialog()
    End Sub
    ''' <summary>
    ''' Builds the History report's data. Table CatTot has one row per expense category, in
    ''' List_Position order, with its total of non-deleted transaction amounts between the chosen
    ''' dates inclusive. Table Dates holds the start and end dates as two rows. The DataSet then
    ''' goes to PrintableFormat.
    ''' </summary>
    Private Sub mnuHistory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHistory.Click
        Dim SDate, EDate As Date
        Dim DateOne, DateTwo As String
        Dim ReportName As String = "History"
        Dim GetDates As New HistoryDates
        Dim ReportData As DataSet
        Dim CatTable, DateTable As DataTable
        Dim CatTxns, DateRange As OleDb.OleDbCommand
        Dim TxnRead As OleDb.OleDbDataReader
        Dim NewData As DataRow

        GetDates.ShowDialog()
        If GetDates.DialogResult = DialogResult.OK Then
            DateOne = GetDates.txbDateFrom.Text
            DateTwo = GetDates.txbDateTo.Text
            SDate = CDate(DateOne)
            EDate = CDate(DateTwo)

            ReportData = New DataSet("CatHis")
            CatTable = New DataTable("CatTot")
            ' ID is stored as Single and bound as an OleDb Integer when used as a parameter.
            CatTable.Columns.Add("ID", Type.GetType("System.Single"))
            CatTable.Columns.Add("Nm")
            CatTable.Columns.Add("Tot", Type.GetType("System.Decimal"))

            ' The connection stays open through both queries and is closed once all totals are
            ' read.
            PublicVariables.pblConnectionObject.Open()
            CatTxns = New OleDb.OleDbCommand("SELECT CatInc_ID, Name FROM Categories" & " WHERE Type = 'Expense'" & " ORDER BY List_Position", PublicVariables.pblConnectionObject)
            TxnRead = CatTxns.ExecuteReader
            While TxnRead.Read
                NewData = CatTable.NewRow
                NewData("ID") = TxnRead.GetValue(0)
                NewData("Nm") = TxnRead.GetString(1)
                CatTable.Rows.Add(NewData)
            End While
            TxnRead.Close()

            ' OleDb binds parameters by position, not by name, so the three AddWithValue calls
            ' must stay in the order the placeholders appear: category, start, end.
            DateRange = New OleDb.OleDbCommand("SELECT SUM (Amount)" & _
            " FROM Trans_Category INNER JOIN Transactions ON Trans_Category.Trans_ID = Transactions.Trans_ID" & _
            " WHERE CatInc_ID = @CatIncID AND IsDeleted = False" & _
            " AND TrDate >= @SDate AND TrDate <= @EDate", PublicVariables.pblConnectionObject)

            For Each NewData In CatTable.Rows

                'The correct date here is the system application defined date so no need to encode it.
                DateRange.Parameters.AddWithValue("@CatIncID", NewData("ID")).OleDbType = OleDbType.Integer
                DateRange.Parameters.AddWithValue("@SDate", SDate).OleDbType = OleDbType.Date
                DateRange.Parameters.AddWithValue("@EDate", EDate).OleDbType = OleDbType.Date

                ' ExecuteScalar returns the single SUM value. A category with no matching
                ' transactions yields DBNull, which is turned into 0 so each row carries a number.
                NewData("Tot") = DateRange.ExecuteScalar()

                If NewData("Tot") Is DBNull.Value Then NewData("Tot") = 0

                ' Cleared on every pass; otherwise the next category would append three more
                ' parameters after the stale ones.
                DateRange.Parameters.Clear()

            Next
            PublicVariables.pblConnectionObject.Close()
            ReportData.Tables.Add(CatTable)

            ' The second table carries the range as two rows, start first and end second.
            DateTable = New DataTable("Dates")
            DateTable.Columns.Add("Dt", Type.GetType("System.DateTime"))
            NewData = DateTable.NewRow
            NewData("Dt") = SDate
            DateTable.Rows.Add(NewData)

            NewData = DateTable.NewRow
            NewData("Dt") = EDate
            DateTable.Rows.Add(NewData)

            ReportData.Tables.Add(DateTable)

            Dim HistReport As New PrintableFormat(ReportName, ReportData)
            HistReport.MdiParent = Me
            HistReport.Show()
        End If

    End Sub
    Private Sub mnuIntro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuIntro.Click
        Dim DoneIntro As New Intro
        ' The setting as it was before the dialog opens, used both to preset the checkbox and to
        ' write only when the choice changed.
        Dim DisplayDuring As String = ReadSettingsFile("ShowIntro", "", 3, pblConfigFile)
        If DisplayDuring = "FALSE" Then
            DoneIntro.chbDontShow.Checked = True
        End If
        DoneIntro.ShowDialog()
        ' Writes FALSE when the box is newly checked and TRUE when it is newly unchecked; an
        ' unchanged choice writes nothing.
        If DoneIntro.chbDontShow.Checked And Not DisplayDuring = "FALSE" Then
            UpdateSettingsFile("ShowIntro", "", "FALSE", 3, False, pblConfigFile)
        ElseIf (Not DoneIntro.chbDontShow.Checked) And Not DisplayDuring = "TRUE" Then
            UpdateSettingsFile("ShowIntro", "", "TRUE", 3, False, pblConfigFile)
        End If
    End Sub
    Private Sub mnuAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAbout.Click
        Dim About_Win As About
        For Each ChildForm As Form In MdiChildren
            If ChildForm.Name = About.Name Then
                If ChildForm.WindowState = FormWindowState.Minimized Then ChildForm.WindowState = FormWindowState.Normal
                ChildForm.BringToFront()
                Exit Sub
            End If
        Next ChildForm
        About_Win = New About
        About_Win.MdiParent = Me
        About_Win.Show()
    End Sub
    Private Sub mnuCalculator_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCalculator.Click
        Dim Calc As Calculator
        For Each ChildForm As Form In MdiChildren
            If ChildForm.Name = Calculator.Name Then
                If ChildForm.WindowState = FormWindowState.Minimized Then ChildForm.WindowState = FormWindowState.Normal
                ChildForm.BringToFront()
                Exit Sub
            End If
        Next ChildForm
        Calc = New Calculator
        Calc.MdiParent = Me
        ' CalcCapture is hidden whenever the calculator opens from the menu or from F8.
        Calc.CalcCapture.Hide()
        Calc.Show()
    End Sub

    ''' <summary>
    ''' F8 from the form or any of the five main command buttons triggers the Calculator menu item,
    ''' so the single-instance check stays in one place.
    ''' </summary>
    Private Sub MainWindow_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown, cbtPostTrans.KeyDown, cbtActMgr.KeyDown, cbtBudMgr.KeyDown, cbtRecon.KeyDown, cbtTransSrch.KeyDown
        If e.KeyCode = Keys.F8 Then
            mnuCalculator.PerformClick()
        End If
    End Sub
    Private Sub mnuManual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuManual.Click
        ' Each help item opens a new HelpView child for its topic name, without a single-instance
        ' check.
        Dim HelpFile As New HelpView("UserManual", "")
        HelpFile.MdiParent = Me
        HelpFile.Show()
    End Sub
    Private Sub mnuFAQ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFAQ.Click
        Dim HelpFile As New HelpView("FAQ", "")
        HelpFile.MdiParent = Me
        HelpFile.Show()
    End Sub
    Private Sub mnuProcess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuProcess.Click
        Dim HelpFile As New HelpView("Process", "")
        HelpFile.MdiParent = Me
        HelpFile.Show()
    End Sub
    Private Sub mnuLicense_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLicense.Click
        Dim GetLicense As New LicenseEntry
        GetLicense.GetInput("None")
        GetLicense.ShowDialog()
    End Sub
    ''' <summary>
    ''' Shared by the menu item and both donate buttons.
    ''' </summary>
    Private Sub mnuDonation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDonation.Click, cbtDonate.Click, tsbDonate.Click
        Dim GetDonation As New Donate
        GetDonation.ShowDialog()
    End Sub
    Private Sub mnuTXT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTXT.Click
        Dim LoadTXT As New UploadTXT(0)
        LoadTXT.ShowDialog()
    End Sub
    Private Sub mnuQIF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuQIF.Click
        ' The same upload dialog serves QIF and OFX; GetInput passes the format name.
        Dim LoadQIF As New UploadOFX_QIF
        LoadQIF.GetInput(0, "QIF")
        LoadQIF.ShowDialog()
    End Sub
    ''' <summary>
    ''' Both the QFX and the OFX menu items use the OFX mode.
    ''' </summary>
    Private Sub mnuQFX_OFX_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuQFX.Click, mnuOFX.Click
        Dim LoadQFX As New UploadOFX_QIF
        LoadQFX.GetInput(0, "OFX")
        LoadQFX.ShowDialog()
    End Sub
    Private Sub mnuCloseAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCloseAll.Click
        For Each ChildForm As Form In MdiChildren
            ' Alert windows are left open because CheckAlerts manages their lifetime.
            If Not ChildForm.Name = AcctAlerts.Name And Not ChildForm.Name = CategAlerts.Name Then
                ChildForm.Close()
            End If
        Next ChildForm
    End Sub

    Private Sub mnuUpgrade_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUpgrade.Click
        ' Upgrades are offered only when Seal is TRUE, the same flag that skips the trial check at
        ' load.
        If ReadSettingsFile("Seal", "", 3, pblConfigFile) = "TRUE" Then
            CheckForUpgrades()
        Else
            MsgBox("You must first purchase a license to upgrade", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "No valid license")
        End If

    End Sub

    Private Sub mnuAutoSync_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAutoSync.Click
        ' The MsgBox result is held as an Integer and compared against MsgBoxResult.Ok.
        Dim Proceed As Integer = MsgBox("Automatically import transactions for your AutoSync accounts?", MsgBoxStyle.OkCancel, "AutoSync?")
        If Proceed = MsgBoxResult.Ok Then
            AutoSync()
        End If
    End Sub

    ''' <summary>
    ''' Steps the panel down the fixed ladder 115, 104, 90, 75, 60. At 60, or at any width off the
    ''' ladder, nothing happens. Example: 90 becomes 75.
    ''' </summary>
    Private Sub cbtReduce_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtReduce.Click
        Dim SetWidth As Integer = pnlComBtns.Width

        If SetWidth = 115 Then
            AdjustCommandBtns(104)
        ElseIf SetWidth = 104 Then
            AdjustCommandBtns(90)
        ElseIf SetWidth = 90 Then
            AdjustCommandBtns(75)
        ElseIf SetWidth = 75 Then
            AdjustCommandBtns(60)
        End If
    End Sub
    ''' <summary>
    ''' Mirror of cbtReduce_Click, stepping up the same ladder and stopping at 115.
    ''' </summary>
    Private Sub cbtExpand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtExpand.Click
        Dim SetWidth As Integer = pnlComBtns.Width

        If SetWidth = 60 Then
            AdjustCommandBtns(75)
        ElseIf SetWidth = 75 Then
            AdjustCommandBtns(90)
        ElseIf SetWidth = 90 Then
            AdjustCommandBtns(104)
        ElseIf SetWidth = 104 Then
            AdjustCommandBtns(115)
        End If
    End Sub
    ''' <summary>
    ''' Applies one of the five ladder widths. It sets the panel width, centers the switch button
    ''' and picks matching fonts for the command buttons and the six balance labels. At 60 the
    ''' captions are cleared except for the donate button's short text; wider settings restore the
    ''' captions captured at load.
    ''' </summary>
    Private Sub AdjustCommandBtns(ByVal wdth As Integer)
        Dim BtnFontSize, LblFontSize As Single

        pnlComBtns.Width = wdth
        ' Centers cbtSwitchUp horizontally. Example: a 90-pixel panel and a 30-pixel button give
        ' 45 - 15 = 30; the division yields a Double that is converted when assigned to Left.
        cbtSwitchUp.Left = (wdth / 2) - (cbtSwitchUp.Width / 2)

        Select Case wdth
            Case 115
                BtnFontSize = 11
                LblFontSize = 10
                cbtPostTrans.Text = PostText     'Did not realize this might necessary to reset :-(
                cbtActMgr.Text = AcctText
                cbtBudMgr.Text = BudgText
                cbtRecon.Text = ReconText
                cbtTransSrch.Text = SearchText
                cbtDonate.Text = DonateText
            Case 104
                BtnFontSize = 9.75
                LblFontSize = 9
                cbtPostTrans.Text = PostText
                cbtActMgr.Text = AcctText
                cbtBudMgr.Text = BudgText
                cbtRecon.Text = ReconText
                cbtTransSrch.Text = SearchText
                cbtDonate.Text = DonateText
            Case 90
                BtnFontSize = 9
                LblFontSize = 7.8
                cbtPostTrans.Text = PostText
                cbtActMgr.Text = AcctText
                cbtBudMgr.Text = BudgText
                cbtRecon.Text = ReconText
                cbtTransSrch.Text = SearchText
                cbtDonate.Text = DonateText
            Case 75
                BtnFontSize = 7
                LblFontSize = 6.4
                cbtPostTrans.Text = PostText
                cbtActMgr.Text = AcctText
                cbtBudMgr.Text = BudgText
                cbtRecon.Text = ReconText
                cbtTransSrch.Text = SearchText
                cbtDonate.Text = DonateText
            Case 60
                BtnFontSize = 6
                LblFontSize = 6.4
                cbtPostTrans.Text = ""
                cbtActMgr.Text = ""
                cbtBudMgr.Text = ""
                cbtRecon.Text = ""
                cbtTransSrch.Text = ""
                cbtDonate.Text = "Dnt"
        End Select
        ' Each Font is rebuilt with the new size while keeping the control's family name and
        ' style.
        cbtPostTrans.Font = New Font(cbtPostTrans.Font.Name, BtnFontSize, cbtPostTrans.Font.Style)
        cbtActMgr.Font = New Font(cbtActMgr.Font.Name, BtnFontSize, cbtActMgr.Font.Style)
        cbtBudMgr.Font = New Font(cbtBudMgr.Font.Name, BtnFontSize, cbtBudMgr.Font.Style)
        cbtRecon.Font = New Font(cbtRecon.Font.Name, BtnFontSize, cbtRecon.Font.Style)
        cbtTransSrch.Font = New Font(cbtTransSrch.Font.Name, BtnFontSize, cbtTransSrch.Font.Style)
        cbtDonate.Font = New Font(cbtDonate.Font.Name, BtnFontSize, cbtDonate.Font.Style)

        lblChecking.Font = New Font(lblChecking.Font.Name, LblFontSize, lblChecking.Font.Style)
        lblCheckBal.Font = New Font(lblCheckBal.Font.Name, LblFontSize, lblCheckBal.Font.Style)
        lblCredit.Font = New Font(lblCredit.Font.Name, LblFontSize, lblCredit.Font.Style)
        lblCredBal.Font = New Font(lblCredBal.Font.Name, LblFontSize, lblCredBal.Font.Style)
        lblBudget.Font = New Font(lblBudget.Font.Name, LblFontSize, lblBudget.Font.Style)
        lblBudgBal.Font = New Font(lblBudgBal.Font.Name, LblFontSize, lblBudgBal.Font.Style)

    End Sub

    ''' <summary>
    ''' The two switch handlers only toggle visibility; MainWindow_Closing persists whichever layout
    ''' is showing.
    ''' </summary>
    Private Sub cbtSwitchUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtSwitchUp.Click
        pnlComBtns.Visible = False
        tsCommand.Visible = True
    End Sub

    Private Sub tsbSwitchDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSwitchDown.Click
        tsCommand.Visible = False
        pnlComBtns.Visible = True
    End Sub

    ''' <summary>
    ''' Opens the shared connection once for the checking, credit and budget totals. Each total goes
    ''' in currency format to the side-panel label, the toolstrip label and the label's tooltip, red
    ''' when negative and black otherwise. It then closes the connection and runs CheckAlerts, which
    ''' opens it again.
    ''' </summary>
    Friend Sub UpdateBalances()
        Dim ChckBal, CredBal, BudgBal As Decimal

        PublicVariables.pblConnectionObject.Open()
        ChckBal = TotalChecking()
        ' The c format uses the current culture's currency format.
        lblCheckBal.Text = Format(ChckBal, "c")
        tslChecking.Text = "Checking:  " & Format(ChckBal, "c")
        tips.SetToolTip(lblCheckBal, lblCheckBal.Text)
        If ChckBal < 0 Then
            lblCheckBal.ForeColor = Color.Red
            tslChecking.ForeColor = Color.Red
        Else
            lblCheckBal.ForeColor = Color.Black
            tslChecking.ForeColor = Color.Black
        End If

        CredBal = TotalCredit()
        lblCredBal.Text = Format(CredBal, "c")
        tslCredit.Text = "Credit:  " & Format(CredBal, "c")
        tips.SetToolTip(lblCredBal, lblCredBal.Text)
        If CredBal < 0 Then
            lblCredBal.ForeColor = Color.Red
            tslCredit.ForeColor = Color.Red
        Else
            lblCredBal.ForeColor = Color.Black
            tslCredit.ForeColor = Color.Black
        End If

        BudgBal = TotalBudget()
        lblBudgBal.Text = Format(BudgBal, "c")
        tslBudget.Text = "Budget:  " & Format(BudgBal, "c")
        tips.SetToolTip(lblBudgBal, lblBudgBal.Text)
        If BudgBal < 0 Then
            lblBudgBal.ForeColor = Color.Red
            tslBudget.ForeColor = Color.Red
        Else
            lblBudgBal.ForeColor = Color.Black
            tslBudget.ForeColor = Color.Black
        End If
        PublicVariables.pblConnectionObject.Close()

        'Because are called with the AmountChange routine, this is not a bad place to put a check for alerts.
        CheckAlerts()
    End Sub

    ''' <summary>
    ''' Finds unarchived accounts and categories that have low-balance alerts switched on and whose
    ''' current balance is below their LowBal. It joins their names and formatted balances into
    ''' matching text blocks, then shows, updates or disposes the two alert windows. The connection
    ''' stays open from the first query until all balances are computed.
    ''' </summary>
    Private Sub CheckAlerts()
        Dim ActData, NewData As DataRow
        Dim ActTable, CatTable As DataTable
        Dim ChkAct, ChkCat As OleDb.OleDbCommand
        Dim ActRead, CatRead As OleDb.OleDbDataReader
        Dim AccountName, BalText As String
        Dim CategName, CatBalText As String
        Dim ActBal, CatBal As Decimal

        '-----CHECK STATUS OF ACCOUNTS----------------
        PublicVariables.pblConnectionObject.Open()

        ActTable = New DataTable("ActTB")

        ActTable.Columns.Add("ActID", Type.GetType("System.Single"))
        ActTable.Columns.Add("ActName")
        ActTable.Columns.Add("LowBal", Type.GetType("System.Decimal"))


        ChkAct = New OleDb.OleDbCommand("SELECT Act_ID, Name, LowBal FROM Accounts" & " WHERE LowBal_Alert = TRUE AND IsArchived = FALSE", PublicVariables.pblConnectionObject)
        ' Rows are copied into ActTable and the reader is closed before any AccountBal call, so no
        ' reader is open during the balance lookups.
        ActRead = ChkAct.ExecuteReader

        While ActRead.Read
            ActData = ActTable.NewRow
            ActData("ActID") = ActRead.GetValue(0)
            ActData("ActName") = ActRead.GetString(1)
            ' Names over 17 characters are cut to 17 plus an ellipsis. Example: a 25-character
            ' name becomes 20 characters.
            If ActData("ActName").ToString.Length > 17 Then
                ActData("ActName") = ActData("ActName").ToString.Substring(0, 17) & "..."
            End If
            ActData("LowBal") = ActRead.GetValue(2)
            ActTable.Rows.Add(ActData)
        End While

        ActRead.Close()

        AccountName = ""
        BalText = ""
        If ActTable.Rows.Count > 0 Then
            For Each ActData In ActTable.Rows
                ActBal = AccountBal(ActData("ActID"))
                ' The test is strictly below LowBal, so a balance exactly equal to the threshold
                ' raises no alert.
                If ActBal < ActData("LowBal") Then
                    If AccountName = "" Then
                        AccountName = ActData("ActName")
                        BalText = Format(ActBal, "c")
                    Else
                        ' Names and balances are appended in step, each separated by a blank line,
                        ' so line n of the name label lines up with line n of the balance label.
                        AccountName = AccountName & vbLf & vbLf & ActData("ActName")
                        BalText = BalText & vbLf & vbLf & Format(ActBal, "c")
                    End If
                End If
            Next ActData
        End If


        '--------CHECK STATUS OF CATEGORIES---------------------------

        CatTable = New DataTable("CatTB")
        CatTable.Columns.Add("CatID", Type.GetType("System.Single"))
        CatTable.Columns.Add("CatName")
        CatTable.Columns.Add("LowBal", Type.GetType("System.Decimal"))

        ' Same structure as the account pass, applied to categories with CategoryBal.
        ChkCat = New OleDb.OleDbCommand("SELECT CatInc_ID, Name, LowBal FROM Categories" & " WHERE LowBal_Alert = TRUE AND IsArchived = FALSE", PublicVariables.pblConnectionObject)
        CatRead = ChkCat.ExecuteReader

        While CatRead.Read
            NewData = CatTable.NewRow
            NewData("CatID") = CatRead.GetValue(0)
            NewData("CatName") = CatRead.GetString(1)
            If NewData("CatName").ToString.Length > 17 Then
                NewData("CatName") = NewData("CatName").ToString.Substring(0, 17) & "..."
            End If
            NewData("LowBal") = CatRead.GetValue(2)
            CatTable.Rows.Add(NewData)
        End While

        CatRead.Close()

        CategName = ""
        CatBalText = ""
        If CatTable.Rows.Count > 0 Then
            For Each NewData In CatTable.Rows
                CatBal = CategoryBal(NewData("CatID"))
                If CatBal < NewData("LowBal") Then
                    If CategName = "" Then
                        CategName = NewData("CatName")
                        CatBalText = Format(CatBal, "c")
                    Else
                        CategName = CategName & vbLf & vbLf & NewData("CatName")
                        CatBalText = CatBalText & vbLf & vbLf & Format(CatBal, "c")
                    End If
                End If
            Next NewData
        End If

        PublicVariables.pblConnectionObject.Close()

        'Now update the alert balances.  Put in works even if the Alerts windows are already open.

        '---ACCOUNTS------------------
        If Not AccountName = "" Then
            ' An alert window that is already an MDI child is updated in place. It is raised only
            ' when the new name text is longer than the old, as when more names or longer names
            ' are listed.
            If ShowAlerts.IsMdiChild Then
                If AccountName.Length > ShowAlerts.lblAccount.Text.Length Then ShowAlerts.BringToFront()
                ShowAlerts.lblAccount.Text = AccountName
                ShowAlerts.lblBalance.Text = BalText
            Else
                ' A fresh instance is created because the previous one may have been disposed.
                ShowAlerts = New AcctAlerts
                ShowAlerts.MdiParent = Me
                ShowAlerts.GetInput(AccountName, BalText)
                ShowAlerts.Show()
            End If
        Else
            If ShowAlerts.IsMdiChild Then
                ' Mono ignores Close while a modal dialog is active (this runs from TransPost's and
                ' AcctChange's saves), and a disposed child keeps its MdiParent, so the window is
                ' disposed and the field starts again from a parentless instance.
                ShowAlerts.Dispose()
                ShowAlerts = New AcctAlerts
            End If
        End If

        '---CATEGORIES--------------------
        If Not CategName = "" Then
            If ShowCatAlerts.IsMdiChild Then
                If CategName.Length > ShowCatAlerts.lblCategory.Text.Length Then ShowCatAlerts.BringToFront()
                ShowCatAlerts.lblCategory.Text = CategName
                ShowCatAlerts.lblBalance.Text = CatBalText
            Else
                ShowCatAlerts = New CategAlerts
                ShowCatAlerts.MdiParent = Me
                ShowCatAlerts.GetInput(CategName, CatBalText)
                ShowCatAlerts.Show()
            End If
        Else
            ' Same disposal path as the account alerts.
            If ShowCatAlerts.IsMdiChild Then
                ShowCatAlerts.Dispose()
                ShowCatAlerts = New CategAlerts
            End If
        End If
    End Sub

'DONATE.  Search for DONATE to find all the places where code needs insertion or deletion when the donation requests are put into effect or (probably) eliminated.
End Class
