Imports TelleVia

''' <summary>Budget versions: opening one at the start, the File menu's version jobs, and the window layout kept between starts.</summary>
Public Class VersionTests

    ''' <summary>
    ''' The totals text the restored budget shows while its data is untouched. Tests compare against
    ''' it after opening, copying, renaming or changing a password, to show the data came through
    ''' unchanged.
    ''' </summary>
    Private Const Kept As String = "$4,000.00 $300.00 $450.00"

    Private Shared ReadOnly Property UserConfigFile As String
        Get
            ' The settings file that ReadSettingsFile and UpdateSettingsFile read and write. It
            ' sits next to the version databases, which the tests look for in the same
            ' UserConfigDir.
            Return Path.Combine(AppDriver.UserConfigDir, "UserConfig.txt")
        End Get
    End Property

    Private Shared Function Totals(ByVal App As AppDriver) As String
        ' Waits for the MainScreen and passes it to DatabaseTests.Totals, so callers need only the
        ' driver.
        Return DatabaseTests.Totals(App, App.WaitForm(Of MainScreen)())
    End Function

    ''' <summary>Waits until the form closes or a message box shows; returns the message, answered OK, or "" when it closed.</summary>
    Private Shared Function Outcome(Of T As Form)(ByVal App As AppDriver) As String
        ' The message box is found by its type name as a string. The second argument labels the
        ' wait, for example "PasswordEntry answered".
        App.WaitUntil(Function() Not App.IsOpen(Of T)() OrElse App.Forms.Any(Function(f) f.GetType.Name = "MessageBoxForm"), GetType(T).Name & " answered")
        ' The open form is checked, not the box. If the form closed and a box also showed, the
        ' result is "" and the box is left unanswered.
        Return If(App.IsOpen(Of T)(), App.Ok(), "")
    End Function

    ''' <summary>Types a password into the PasswordEntry that shows and clicks OK.</summary>
    Private Shared Function EnterPassword(ByVal App As AppDriver, ByVal Password As String) As String
        ' The result is "" when PasswordEntry closed after OK, which the tests treat as the
        ' password being accepted. Otherwise it is the refusal text, such as "Incorrect
        ' password.".
        Dim Entry As PasswordEntry = App.Loaded(Of PasswordEntry)()
        App.Type(Entry, Entry.txbPassword, Password)
        App.Click(Entry, Entry.cbtOK)
        Return Outcome(Of PasswordEntry)(App)
    End Function

    ''' <summary>Starts the program on the settings as they are and opens the default version.</summary>
    Private Shared Function Start(ByVal Password As String) As AppDriver
        Dim App As New AppDriver
        ' The password must be accepted here, or the start fails at once rather than timing out
        ' later in WaitOpened.
        Assert.Equal("", EnterPassword(App, Password))
        ' An empty name matches any version, so this only waits for some version to finish
        ' opening.
        WaitOpened(App, "")
        Return App
    End Function

    Private Shared Sub WaitOpened(ByVal App As AppDriver, ByVal Name As String)
        Dim Main As MainScreen = App.WaitForm(Of MainScreen)()
        ' The caption must hold " -- " and end with Name, and lblBudgBal must be filled. Waiting
        ' for the balance label means a following Totals call reads values that are already
        ' loaded. With Name "" EndsWith is always true.
        App.WaitUntil(Function() App.Text(Main, Main).Contains(" -- ") AndAlso App.Text(Main, Main).EndsWith(Name) AndAlso App.Text(Main, Main.lblBudgBal) <> "", Name & " open")
    End Sub

    ''' <summary>File > Open Version: picks a version in SelectVers and types its password.</summary>
    Private Shared Sub OpenVersion(ByVal App As AppDriver, ByVal Name As String, ByVal Password As String)
        Dim Main As MainScreen = App.WaitForm(Of MainScreen)()
        App.Click(Main, Main.mnuOpen)
        Dim Pick As SelectVers = App.Loaded(Of SelectVers)()
        ' Selecting by item text only works when Name is in the list exactly as shown; otherwise
        ' the selection does not change.
        App.Ui(Pick, Sub() Pick.lsbVersions.SelectedItem = Name)
        App.Click(Pick, Pick.cbtSelect)
        Assert.Equal("", EnterPassword(App, Password))
        WaitOpened(App, Name)
    End Sub

    ''' <summary>Tabs out of a name box; True when its Validating refused the text and kept the focus there.</summary>
    Private Shared Function Refused(ByVal App As AppDriver, ByVal Form As Form, ByVal Box As Control) As Boolean
        ' Blur moves the focus away, which raises Validating. A handler that cancels leaves Box
        ' focused, and the focus is read back on the form's UI thread.
        App.Blur(Form, Box)
        Return App.Ui(Form, Function() Box.Focused)
    End Function

    ''' <summary>Transactions > Post: an expense from an account to a category, or with Transfer given a transfer to that account; the hint that contains Hint, when given, answered first.</summary>
    Private Shared Sub PostExpense(ByVal App As AppDriver, ByVal Day As Date, ByVal Description As String, ByVal Account As String, ByVal Amount As Decimal, ByVal Category As String, Optional ByVal Hint As String = "", Optional ByVal Transfer As String = "")
        ' Hint "" is passed when no hint is expected to show.
        Dim Post As TransPost = TransactionTests.OpenPost(App, App.WaitForm(Of MainScreen)(), Hint)
        ' Picks the first item that starts with the given text, since items can carry more text
        ' after the name. FindIndex gives -1 when nothing matches, which leaves the box with no
        ' selection.
        Dim Pick = Sub(Box As ComboBox, Item As String) Box.SelectedIndex = Box.Items.Cast(Of String).ToList.FindIndex(Function(s) s.StartsWith(Item))
        App.Ui(Post, Sub()
                         ' Transfer is switched on before any field is filled, all inside the one
                         ' UI call.
                         If Transfer <> "" Then Post.rbtTransfer.PerformClick()
                         ' The date is typed as month/day/year with no leading zeros.
                         Post.txbDocDate.Text = Format(Day, "M/d/yyyy")
                         Pick(Post.cmbAccount, Account)
                         ' Uses the current culture's decimal text; 25 becomes "25".
                         Post.txbAmount.Text = Amount.ToString
                         Post.txbDescription.Text = Description
                         ' Exactly one target is set: the target account for a transfer, otherwise
                         ' the category.
                         If Transfer <> "" Then Pick(Post.cmbTrgtAcct, Transfer) Else Pick(Post.cmbCategory, Category)
                     End Sub)
        App.Click(Post, Post.cbtSave)
        ' The cleared description is the sign that the save finished and the form reset for the
        ' next entry.
        App.WaitUntil(Function() App.Text(Post, Post.txbDescription) = "", "the transaction posted")
        ' Closing warns when the form counts a change after the save (a box left by focus): OK closes it.
        App.Click(Post, Post.cbtClose)
        ' The result is ignored, since the warning may or may not show. WaitGone then confirms the
        ' form really closed.
        Outcome(Of TransPost)(App)
        App.WaitGone(Of TransPost)()
    End Sub

    <Fact>
    Public Sub StartOpensTheDefaultVersionAfterItsPasswordAndPasswordEntryChangesIt()
        ' Every [Fact] here runs its body only when InParent reports false. The NextStart methods
        ' carry no [Fact] and are reached only through RunChild.
        If AppDriver.InParent() Then Return
        Budget.Restore()
        Using App As New AppDriver
            Dim Entry As PasswordEntry = App.Loaded(Of PasswordEntry)()
            ' At start the version box holds the default version's name.
            Assert.Equal(Budget.Name, App.Text(Entry, Entry.txbVersion))
            ' A wrong password gets a message and leaves PasswordEntry open for another try.
            Assert.Equal("Incorrect password.", EnterPassword(App, "wrong"))
            App.Click(Entry, Entry.cbtChangePass)
            ' Change Password is refused while the password box is empty.
            Assert.Equal("Enter the current password before changing it.", App.Ok())
            App.Type(Entry, Entry.txbPassword, Budget.Password)
            App.Click(Entry, Entry.cbtChangePass)
            Dim Change As PasswordChange = App.Loaded(Of PasswordChange)()
            Assert.Equal("Change Password -- " & Budget.Name, App.Text(Change, Change))
            App.Type(Change, Change.txbNew, "new1")
            App.Type(Change, Change.txbReentry, "new1")
            App.Click(Change, Change.cbtSave)
            App.WaitGone(Of PasswordChange)()
            ' After the change the old password no longer opens the version.
            Assert.Equal("Incorrect password.", EnterPassword(App, Budget.Password))
            Assert.Equal("", EnterPassword(App, "new1"))
            WaitOpened(App, Budget.Name)
            ' A password change must not alter the data.
            Assert.Equal(Kept, Totals(App))
        End Using
    End Sub

    <Fact>
    Public Sub WithNoDefaultVersionSelectVersListsTheVersionsAndItsInitializeStartsTheWizard()
        If AppDriver.InParent() Then Return
        Budget.Restore()
        ' With DefaultVersion emptied, the start shows SelectVers instead of PasswordEntry.
        UpdateSettingsFile("DefaultVersion", "", "", 2, True, UserConfigFile)
        Using App As New AppDriver
            Dim Pick As SelectVers = App.Loaded(Of SelectVers)()
            ' The list holds just the one restored version.
            Assert.Equal({Budget.Name}, App.Ui(Pick, Function() Pick.lsbVersions.Items.Cast(Of String).ToArray))
            ' With no version open yet, the cancel button is labelled Exit.
            Assert.Equal("Exit", App.Text(Pick, Pick.cbtCancel))
            App.Click(Pick, Pick.cbtInitialize)
            Dim Setup As Initialize = App.Loaded(Of Initialize)()
            ' Cancelling the wizard brings the list back.
            App.Post(Setup, Sub() Setup.Close())
            ' Answer replies to the confirmation and returns its text.
            Assert.Contains("cancel initializing", App.Answer("Yes"))
            ' Waits for a new SelectVers, not the instance that was open before the wizard.
            Pick = App.Loaded(Of SelectVers)(Function(f) f IsNot Pick)
            App.Ui(Pick, Sub() Pick.lsbVersions.SelectedItem = Budget.Name)
            App.Click(Pick, Pick.cbtSelect)
            Assert.Equal("", EnterPassword(App, Budget.Password))
            WaitOpened(App, Budget.Name)
            Assert.Equal(Kept, Totals(App))
        End Using
    End Sub

    <Fact>
    Public Sub NewVersionFromTheWizardBecomesTheOpenOneAndCancellingKeepsTheFirst()
        If AppDriver.InParent() Then Return
        ' Budget.Open starts the program on the default version.
        Using App As AppDriver = Budget.Open()
            Dim Main As MainScreen = App.WaitForm(Of MainScreen)()
            App.Click(Main, Main.mnuNew)
            Dim Setup As Initialize = App.Loaded(Of Initialize)()
            App.Post(Setup, Sub() Setup.Close())
            Assert.Contains("cancel initializing", App.Answer("Yes"))
            App.WaitGone(Of Initialize)()
            ' After the wizard is cancelled, the caption still names the first version.
            Assert.EndsWith("-- " & Budget.Name, App.Text(Main, Main))
            ' The first version's data is the one in use again: the posting form lists its accounts.
            Dim Post As TransPost = TransactionTests.OpenPost(App, Main)
            ' Items start with the account name, so StartsWith is used.
            Assert.StartsWith("Main Checking", App.Ui(Post, Function() CStr(Post.cmbAccount.Items(0))))
            TransactionTests.ClosePost(App, Post)

            App.Click(Main, Main.mnuNew)
            Budget.Wizard(App, "Second")
            ' The reconcile question is declined so the new version opens straight away.
            Assert.Contains("reconcile", App.Answer("No"))
            WaitOpened(App, "Second")
            ' The new version shows the same totals as Kept.
            Assert.Equal(Kept, Totals(App))
            ' The new version's database is named after the version and placed in UserConfigDir.
            Assert.True(File.Exists(Path.Combine(AppDriver.UserConfigDir, "Second.mdb")))
            ' What is posted now goes into the new version, not the first.
            PostExpense(App, Today, "Market", "Main Checking", 25, "Groceries", "Welcome")
            ' Exactly one matching row in Second's database proves the posting went into the new
            ' version.
            Assert.Equal(1L, DatabaseTests.Query(Path.Combine(AppDriver.UserConfigDir, "Second.mdb"), "SELECT COUNT(*) FROM Transactions WHERE Description = 'Market'"))
            ' Creating the version also makes it the default for the next start.
            Assert.Equal("Second", ReadSettingsFile("DefaultVersion", "", 2, UserConfigFile))
        End Using
    End Sub

    <Fact>
    Public Sub OpenVersionSwitchesToTheOtherVersionAndShowsItsTotals()
        If AppDriver.InParent() Then Return
        Using App As AppDriver = Budget.Open()
            Dim Main As MainScreen = App.WaitForm(Of MainScreen)()
            App.Click(Main, Main.mnuCopy)
            Dim Copy As CopyVers = App.Loaded(Of CopyVers)()
            App.Type(Copy, Copy.txbName, "Spare")
            ' Blurring runs the name's validation before OK is clicked.
            App.Blur(Copy, Copy.txbName)
            App.Click(Copy, Copy.cbtOK)
            ' Answers the message shown after the copy is made.
            App.Ok()
            WaitOpened(App, "Spare")
            PostExpense(App, Today, "Market", "Main Checking", 25, "Groceries")
            ' The expense takes 25 from the first and third figures: 4,000 − 25 = 3,975 and 450 −
            ' 25 = 425. The second stays 300. The wait allows for the totals to refresh after
            ' posting.
            App.WaitUntil(Function() Totals(App) = "$3,975.00 $300.00 $425.00", "the expense in the totals")

            OpenVersion(App, Budget.Name, Budget.Password)
            Assert.Equal("Version changed.", App.Ok())
            Assert.Equal(Kept, Totals(App))
            ' Spare was copied with no password typed, so an empty password opens it.
            OpenVersion(App, "Spare", "")
            Assert.Equal("Version changed.", App.Ok())
            ' Each version keeps its own totals: the $25 expense shows only in Spare.
            Assert.Equal("$3,975.00 $300.00 $425.00", Totals(App))
        End Using
    End Sub

    <Fact>
    Public Sub CopyVersionMakesACopyInTheChosenFolderWithItsSettingsAndOpensIt()
        If AppDriver.InParent() Then Return
        ' A folder under WorkDir, so the copy lands outside UserConfigDir.
        Dim Folder As String = Path.Combine(AppDriver.WorkDir, "copies")
        Using App As AppDriver = Budget.Open()
            Dim Main As MainScreen = App.WaitForm(Of MainScreen)()
            App.Click(Main, Main.mnuCopy)
            Dim Copy As CopyVers = App.Loaded(Of CopyVers)()
            Assert.Equal(Budget.Name, App.Text(Copy, Copy.txbOrigVers))
            App.Type(Copy, Copy.txbName, "Trip/2")
            ' "/" is one of the characters the name's validation refuses.
            Assert.True(Refused(App, Copy, Copy.txbName))
            Assert.StartsWith("Name cannot include any of the following characters:", App.Ui(Copy, Function() Copy.ErrorProviderName.GetError(Copy.txbName)))
            App.Type(Copy, Copy.txbName, Budget.Name)
            App.Blur(Copy, Copy.txbName)
            App.Click(Copy, Copy.cbtOK)
            ' Reusing the open version's name in the same folder is refused only at OK, not during
            ' validation.
            Assert.Equal("File name already exists.", App.Ok())

            ' The folder is created first, because the copy is written into it.
            Directory.CreateDirectory(Folder)
            App.Type(Copy, Copy.txbFilePath, Folder)
            App.Type(Copy, Copy.txbName, "Trip")
            App.Blur(Copy, Copy.txbName)
            App.Type(Copy, Copy.txbPassword, "tr1")
            App.Type(Copy, Copy.txbPasswordRpt, "tr1")
            App.Click(Copy, Copy.cbtOK)
            Assert.StartsWith("New version has been created and opened.", App.Ok())
            WaitOpened(App, "Trip")
            Assert.Equal(Kept, Totals(App))
        End Using
        Dim Db As String = Path.Combine(Folder, "Trip.mdb")
        ' The copy's Crystal row differs from the original's after the new password, and the
        ' original keeps its own value.
        Assert.Equal("vt3", DatabaseTests.Query(Db, "SELECT Val FROM Vitals WHERE Characteristic = 'Crystal'"))
        Assert.Equal("ry345", DatabaseTests.Query(Budget.FilePath, "SELECT Val FROM Vitals WHERE Characteristic = 'Crystal'"))
        ' The setting holds the copy's full path under its name.
        Assert.Equal(Folder & "\Trip.mdb", ReadSettingsFile("BudgetVersion", "Trip", 3, UserConfigFile))
        For Each Key As String In {"WarnNegExpense", "PostCount"}
            ' Both settings are copied from the original version to the new one.
            Assert.Equal(ReadSettingsFile(Key, Budget.Name, 3, UserConfigFile), ReadSettingsFile(Key, "Trip", 3, UserConfigFile))
        Next
        ' The copy becomes the default version.
        Assert.Equal("Trip", ReadSettingsFile("DefaultVersion", "", 2, UserConfigFile))
    End Sub

    <Fact>
    Public Sub ChangeNameRenamesTheFileAndItsSettingsAndTheNextStartOpensIt()
        If AppDriver.InParent() Then Return
        Using App As AppDriver = Budget.Open()
            Dim Main As MainScreen = App.WaitForm(Of MainScreen)()
            ' The value is read before the rename so it can be compared under the new name
            ' afterwards.
            Dim Settings As String = ReadSettingsFile("WarnNegExpense", Budget.Name, 3, UserConfigFile)
            App.Click(Main, Main.mnuChange)
            Dim Rename As ChangeName = App.Loaded(Of ChangeName)()
            Assert.Equal(Budget.Name, App.Text(Rename, Rename.txbName))
            App.Click(Rename, Rename.cbtOK)
            ' OK with the unchanged name is refused as an existing file.
            Assert.Equal("File name already exists.", App.Ok())
            App.Type(Rename, Rename.txbName, "Home:2")
            ' ":" is refused by the name's validation in the same way as in CopyVers.
            Assert.True(Refused(App, Rename, Rename.txbName))
            Assert.StartsWith("Name cannot include any of the following characters:", App.Ui(Rename, Function() Rename.ErrorProviderName.GetError(Rename.txbName)))
            App.Type(Rename, Rename.txbName, "Household")
            App.Blur(Rename, Rename.txbName)
            App.Click(Rename, Rename.cbtOK)
            App.WaitGone(Of ChangeName)()
            WaitOpened(App, "Household")
            ' The old database is moved, not copied: only the new file exists.
            Assert.False(File.Exists(Budget.FilePath))
            Assert.True(File.Exists(Path.Combine(AppDriver.UserConfigDir, "Household.mdb")))
            Assert.EndsWith("\Household.mdb", ReadSettingsFile("BudgetVersion", "Household", 3, UserConfigFile))
            Assert.Equal(Settings, ReadSettingsFile("WarnNegExpense", "Household", 3, UserConfigFile))
            ' Reading with an empty key under the old name returns "", so the old name's settings
            ' are gone.
            Assert.Equal("", ReadSettingsFile("", Budget.Name, 1, UserConfigFile))
            App.Ui(Main, Sub() Main.Close())
            ' The program must end before the next start, so the rename has been written to
            ' settings.
            App.WaitUntil(Function() Not App.Running, "the program closed")
        End Using
        ' Runs NextStartOpensHousehold through RunChild once this program has ended.
        AppDriver.RunChild(GetType(VersionTests), NameOf(NextStartOpensHousehold))
    End Sub

    Public Sub NextStartOpensHousehold()
        ' The password carries over to the renamed version, and the default now points at
        ' Household.
        Using App As AppDriver = Start(Budget.Password)
            WaitOpened(App, "Household")
            Assert.Equal(Kept, Totals(App))
        End Using
    End Sub

    <Fact>
    Public Sub ChangePasswordIsAskedAtTheNextOpenAndTheOldOneIsRefused()
        If AppDriver.InParent() Then Return
        Using App As AppDriver = Budget.Open()
            Dim Main As MainScreen = App.WaitForm(Of MainScreen)()
            App.Click(Main, Main.mnuChgPass)
            Dim Change As PasswordChange = App.Loaded(Of PasswordChange)()
            App.Type(Change, Change.txbNew, "fresh9")
            App.Type(Change, Change.txbReentry, "fresh8")
            App.Click(Change, Change.cbtSave)
            ' Mismatched entries get a message and leave PasswordChange open.
            Assert.Equal("Passwords do not match", App.Ok())
            App.Type(Change, Change.txbReentry, "fresh9")
            App.Click(Change, Change.cbtSave)
            App.WaitGone(Of PasswordChange)()

            App.Click(Main, Main.mnuOpen)
            Dim Pick As SelectVers = App.Loaded(Of SelectVers)()
            ' The open version is preselected in the list.
            Assert.Equal(Budget.Name, App.Ui(Pick, Function() CStr(Pick.lsbVersions.SelectedItem)))
            App.Click(Pick, Pick.cbtSelect)
            ' The new password takes effect at the next open; the old one is refused.
            Assert.Equal("Incorrect password.", EnterPassword(App, Budget.Password))
            Assert.Equal("", EnterPassword(App, "fresh9"))
            WaitOpened(App, Budget.Name)
            Assert.Equal(Kept, Totals(App))
        End Using
    End Sub

    <Fact>
    Public Sub BackupWritesTheBackupFileAndAsksBeforeOverwriting()
        If AppDriver.InParent() Then Return
        Dim Folder As String = Path.Combine(AppDriver.WorkDir, "backups")
        ' The backup file name is the version name with "_backup.mdb" added.
        Dim Backup As String = Path.Combine(Folder, Budget.Name & "_backup.mdb")
        Using App As AppDriver = Budget.Open()
            Dim Main As MainScreen = App.WaitForm(Of MainScreen)()
            Directory.CreateDirectory(Folder)
            ' The first pass writes a new backup. The second finds it already there and must ask
            ' before replacing it.
            For Each Again As Boolean In {False, True}
                App.Click(Main, Main.mnuBackup)
                Dim Form As BackupVers = App.Loaded(Of BackupVers)()
                App.Type(Form, Form.txbFilePath, Folder)
                App.Click(Form, Form.cbtOK)
                If Again Then Assert.Equal("The backup file already exists.  Do you want to replace it?", App.Answer("Yes"))
                Assert.StartsWith("Your budget has been backed up.", App.Ok())
                Assert.True(File.Exists(Backup))
            Next

            Dim Accounts As String = "SELECT group_concat(Name || ':' || Act_ID) FROM Accounts"
            ' Each account's name and ID must match between the original and the backup.
            Assert.Equal(DatabaseTests.Query(Budget.FilePath, Accounts), DatabaseTests.Query(Backup, Accounts))
        End Using
    End Sub

    ''' <summary>Each account's and each category's balance as the program reckons them (AccountBal, CategoryBal).</summary>
    Private Shared Function Balances() As String
        ' Each account's balance is the sum of its Trans_Account amounts over transactions that
        ' are not deleted. Each category's balance is its allotments minus its spending. Archive
        ' is left out, and IFNULL makes an empty sum 0. For example, a category allotted 100 with
        ' 40 spent gives "Name:60.00".
        Return CStr(DatabaseTests.Query(Budget.FilePath, "SELECT group_concat(n || ':' || printf('%.2f', b), ' ') FROM (" &
            "SELECT Name AS n, (SELECT IFNULL(SUM(t.Amount), 0) FROM Trans_Account t JOIN Transactions r USING (Trans_ID) WHERE t.Act_ID = a.Act_ID AND r.IsDeleted = 0) AS b FROM Accounts a UNION ALL " &
            "SELECT Name, (SELECT IFNULL(SUM(Amount), 0) FROM Allotments l WHERE l.CatInc_ID = c.CatInc_ID) - (SELECT IFNULL(SUM(t.Amount), 0) FROM Trans_Category t " &
            "JOIN Transactions r USING (Trans_ID) WHERE t.CatInc_ID = c.CatInc_ID AND r.IsDeleted = 0) FROM Categories c WHERE Name <> 'Archive')"))
    End Function

    <Fact>
    Public Sub ArchiveWritesOldTransactionsToTheTextFileRemovesThemAndKeepsTheBalances()
        If AppDriver.InParent() Then Return
        ' Cutoff is 30 days back. Day gives the date text at midnight in the format the database
        ' stores TrDate in.
        Dim Cutoff As Date = Today.AddDays(-30), Day = Function(Days As Integer) Today.AddDays(Days).ToString("yyyy-MM-dd HH:mm:ss")
        Using App As AppDriver = Budget.Open()
            ' Posted in this order, the four get Trans_IDs 1005 to 1008. Three are older than
            ' Cutoff; "New market" (1007) is newer.
            PostExpense(App, Today.AddDays(-60), "Lent to Sam", "Main Checking", 40, "Loan")
            PostExpense(App, Today.AddDays(-45), "Old rent", "Savings", 20, "Rent")
            PostExpense(App, Today.AddDays(-5), "New market", "Main Checking", 5, "Groceries")
            PostExpense(App, Today.AddDays(-50), "To savings", "Main Checking", 25, "", Transfer:="Savings")
            ' Reconciliations are saved with today's date only: two older ones go in the file.
            DatabaseTests.Query(Budget.FilePath, "INSERT INTO Reconciliations (Recon_ID, ReconDate, NewUnbudgetedInc, NewUnbudgetedCred, LastTransID) VALUES (1001, @p0, 5, 1, 1004), (1002, @p1, 7, 2, 1005)", Day(-90), Day(-40))
            ' Taken before archiving: each run must leave every balance as it was.
            Dim Before As String = Balances()
            Dim Main As MainScreen = App.WaitForm(Of MainScreen)()
            ' Archived twice to the same date: the second run's lines (the first run's closing entries) follow the first's.
            For Each Recon As Boolean In {True, False}
                App.Click(Main, Main.mnuArchive)
                Dim Form As ArchiveRange = App.Loaded(Of ArchiveRange)()
                App.Type(Form, Form.txbDate, Format(Cutoff, "M/d/yyyy"))
                App.Ui(Form, Sub() Form.chbRecon.Checked = Recon)
                App.Click(Form, Form.cbtOK)
                Assert.StartsWith("Are you sure you want to permanently archive all documents before " & Format(Cutoff, "M/d/yyyy"), App.Answer("Yes"))
                Assert.StartsWith("All transactions prior to " & Format(Cutoff, "M/d/yyyy") & " in budget version " & Budget.Name, App.Ok())
                App.WaitGone(Of ArchiveRange)()
                Assert.Equal(Before, Balances())
            Next
        End Using
        ' The file is named by version and cutoff, with year-month-day written without leading
        ' zeros.
        Dim Lines As String() = File.ReadAllLines(Path.Combine(AppDriver.UserConfigDir, "Budget_" & Budget.Name & "_archive_to_" & Format(Cutoff, "yyyy-M-d") & ".txt"))
        Dim Old As String = Format(Today.AddDays(-60), "M/d/yyyy"), Moved As String = Format(Today.AddDays(-50), "M/d/yyyy")
        Dim Heading As String = "Trans ID" & vbTab & "Type" & vbTab & "Date" & vbTab & "Description" & vbTab & "Amount" & vbTab & "Account" & vbTab & "Tracking" & vbTab & "Cat Amount" & vbTab & "Category"
        ' The first run's lines are in date order: 60, 50, then 45 days back. Each transaction has
        ' one line per account it touched, so the loan's second line goes to Receivables and the
        ' transfer's to Savings. The second heading starts the second run's lines.
        Assert.Equal({Heading,
                      String.Join(vbTab, "1005", "Expense", Old, "Lent to Sam", Format(-40D, "c"), "Main Checking", "", Format(40D, "c"), "Loan"),
                      String.Join(vbTab, "1005", "Expense", Old, "Lent to Sam", Format(-40D, "c"), "Receivables", "", "", ""),
                      String.Join(vbTab, "1008", "Transfer", Moved, "To savings", Format(-25D, "c"), "Main Checking", "", "", ""),
                      String.Join(vbTab, "1008", "Transfer", Moved, "To savings", Format(25D, "c"), "Savings", "", "", ""),
                      String.Join(vbTab, "1006", "Expense", Format(Today.AddDays(-45), "M/d/yyyy"), "Old rent", Format(-20D, "c"), "Savings", "", Format(20D, "c"), "Rent"),
                      Heading}, Lines.Take(7))
        ' The second run writes the first run's closing entries, among them the balance carried
        ' for Main Checking.
        Assert.Contains(Lines.Skip(7), Function(l) l.Contains(vbTab & "Archived balance - Main Checking" & vbTab))
        ' Of the four postings only 1007, newer than Cutoff, is left. IDs up to 1004 belong to the
        ' restored data.
        Assert.Equal("1007", DatabaseTests.Query(Budget.FilePath, "SELECT group_concat(Trans_ID) FROM Transactions WHERE Description NOT LIKE 'Archived%' AND Trans_ID > 1004"))
        ' Both runs date every closing entry on one day: the day before Cutoff.
        Assert.Equal(Day(-31), DatabaseTests.Query(Budget.FilePath, "SELECT group_concat(DISTINCT TrDate) FROM Transactions WHERE Description LIKE 'Archived%'"))
        ' Both inserted reconciliations are older than Cutoff. Only 1002, the later one, stays,
        ' holding the sums 5 + 7 = 12 and 1 + 2 = 3.
        Assert.Equal("1002:12:3", DatabaseTests.Query(Budget.FilePath, "SELECT group_concat(Recon_ID || ':' || NewUnbudgetedInc || ':' || NewUnbudgetedCred) FROM Reconciliations"))
    End Sub

    <Fact>
    Public Sub WindowLayoutIsSavedOnCloseAndRestoredAtTheNextStartAndExitEndsTheProgram()
        If AppDriver.InParent() Then Return
        Using App As AppDriver = Budget.Open()
            Dim Main As MainScreen = App.WaitForm(Of MainScreen)()
            App.Ui(Main, Sub()
                             Main.WindowState = FormWindowState.Normal
                             ' The bounds are set in Normal state so they are the ones saved on
                             ' close.
                             Main.Bounds = New Drawing.Rectangle(60, 40, 1000, 700)
                         End Sub)
            ' The left panel steps 104 > 90 > 75, then back to 90.
            For Each Button As Button In {Main.cbtReduce, Main.cbtReduce, Main.cbtExpand}
                ' Each click waits until the button shows at its designer size of 18 by 20.
                ClickShown(App, Main, Button, New Drawing.Size(18, 20))
            Next
            Assert.Equal(90, App.Ui(Main, Function() Main.pnlComBtns.Width))
            App.Ui(Main, Sub() Main.Close())
            App.WaitUntil(Function() Not App.Running, "the program closed")
        End Using
        ' The saved layout holds the state, position, size and panel width 90, in that order.
        Assert.Equal("Normal,60,40,1000,700,L90!", ReadSettingsFile("MNWinSettings", "#Main#", 3, UserConfigFile))
        AppDriver.RunChild(GetType(VersionTests), NameOf(NextStartRestoresTheLayoutThenSwitchesUp))
        ' The second child must pass, and it shows the top bar choice made by the first child was
        ' saved.
        Assert.True(AppDriver.RunChild(GetType(VersionTests), NameOf(NextStartRestoresTheTopBarThenExits)))
    End Sub

    ''' <summary>Clicks an image-only button with the mouse, once it shows its image at its designer size (Mono scales the main window's height by its font).</summary>
    Friend Shared Sub ClickShown(ByVal App As AppDriver, ByVal Form As Form, ByVal Button As Button, ByVal Size As Drawing.Size)
        ' A hidden or imageless button reports Size.Empty, so its width of 0 fails the next check.
        Dim Shown As Drawing.Size = App.Ui(Form, Function() If(Button.Visible AndAlso Button.Image IsNot Nothing, Button.Size, Drawing.Size.Empty))
        Assert.Equal(Size.Width, Shown.Width)
        ' Integer division: for a height of 20 the allowed range is 16 to 20.
        Assert.InRange(Shown.Height, Size.Height * 4 \ 5, Size.Height)
        App.MouseClick(Form, Button)
    End Sub

    Public Sub NextStartRestoresTheLayoutThenSwitchesUp()
        Using App As AppDriver = Start(Budget.Password)
            Dim Main As MainScreen = App.WaitForm(Of MainScreen)()
            ' The bounds and panel width saved at the last close are restored.
            Assert.Equal("Normal {X=60,Y=40,Width=1000,Height=700} 90", App.Ui(Main, Function() Main.WindowState.ToString & " " & Main.Bounds.ToString & " " & Main.pnlComBtns.Width))
            ClickShown(App, Main, Main.cbtSwitchUp, New Drawing.Size(18, 20))
            ' Switching up hides the left panel and shows the command bar on top.
            App.WaitUntil(Function() App.Ui(Main, Function() Main.tsCommand.Visible AndAlso Not Main.pnlComBtns.Visible), "the command bar on top")
            App.Ui(Main, Sub() Main.Close())
            App.WaitUntil(Function() Not App.Running, "the program closed")
        End Using
    End Sub

    Public Sub NextStartRestoresTheTopBarThenExits()
        Dim App As AppDriver = Start(Budget.Password)
        Dim Main As MainScreen = App.WaitForm(Of MainScreen)()
        Assert.True(App.Ui(Main, Function() Main.tsCommand.Visible AndAlso Not Main.pnlComBtns.Visible))
        ' Exit ends the program itself, and WaitEnd waits for it to finish.
        App.Click(Main, Main.mnuExit)
        App.WaitEnd()
    End Sub

End Class
