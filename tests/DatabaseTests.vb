Imports Mono.Data.Sqlite
Imports TelleVia

''' <summary>The budget file: made by the first start's wizard, opened at the next start, and upgraded from older database versions.</summary>
Public Class DatabaseTests

    ''' <summary>A value, a row or a count from a budget file, read or written as the program stores it.</summary>
    Friend Shared Function Query(ByVal DbFile As String, ByVal Sql As String, ParamArray Values() As Object) As Object
        ' Each call opens its own connection and closes it on return, so a query sees only what
        ' the program has already written to the file. Parameters are named @p0, @p1 and so on, in
        ' the order of Values.
        Using Conn As New SqliteConnection("Data Source=" & DbFile)
            Conn.Open()
            Using Cmd As New SqliteCommand(Sql, Conn)
                For K As Integer = 0 To Values.Length - 1
                    Cmd.Parameters.AddWithValue("@p" & K, Values(K))
                Next
                ' Only the first column of the first row comes back, so the checks build one
                ' comparable value with group_concat or ||. The script from MakeOldBudget runs its
                ' statements in turn, and its result is ignored.
                Return Cmd.ExecuteScalar()
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Reads the checking, credit and budget labels on the UI thread and joins them with single
    ''' spaces in that order, for example "$4,000.00 $300.00 $450.00".
    ''' </summary>
    Friend Shared Function Totals(ByVal App As AppDriver, ByVal Main As MainScreen) As String
        Return App.Ui(Main, Function() Main.lblCheckBal.Text & " " & Main.lblCredBal.Text & " " & Main.lblBudgBal.Text)
    End Function

    Private Shared ReadOnly Property UserConfigFile As String
        Get
            Return Path.Combine(AppDriver.UserConfigDir, "UserConfig.txt")
        End Get
    End Property

    <Fact>
    Public Sub FirstStartWizardMakesTheBudgetFileAndTheMainWindowShowsItsTotals()
        ' Every test in these files starts with this guard, and its steps run only where InParent
        ' returns False.
        If AppDriver.InParent() Then Return
        ' The install is reset before the app starts, so the app shows GetUserInfo first and not
        ' the password entry of an existing budget.
        AppDriver.FreshInstall()
        Using App As New AppDriver
            Dim Info As GetUserInfo = App.Loaded(Of GetUserInfo)()
            App.Type(Info, Info.txbName, Budget.Owner)
            App.Click(Info, Info.cbtContinue)
            Dim Welcome As Intro = App.Loaded(Of Intro)()
            App.Click(Welcome, Welcome.cbtContinue)
            ' The wizard runs beside this thread; its last step is given an empty name first.
            Dim Steps As Task = Task.Run(Sub() Budget.Wizard(App, ""))
            ' An empty name gets this message. Budget.Wizard then goes on with the name step below
            ' on this thread.
            Assert.Equal("You must enter a Name and Filepath.", App.Ok())
            Dim Setup As Initialize = App.Loaded(Of Initialize)()
            Dim NameStep As InitName = App.Loaded(Of InitName)()
            App.Type(NameStep, NameStep.txbName, Budget.Name)
            ' The name box is left before Next is clicked, as a user tabbing out would do, so
            ' whatever the form does on leaving the box runs first.
            App.Blur(NameStep, NameStep.txbName)
            App.Click(Setup, Setup.cbtNext)
            ' Waiting here lets every wizard step finish before the reconcile question is
            ' answered. It also rethrows any assertion that failed inside the task, wrapped in an
            ' AggregateException.
            Steps.Wait()
            Assert.Contains("reconcile", App.Answer("No"))
            Dim Main As MainScreen = App.WaitForm(Of MainScreen)()
            ' The labels are filled after the window appears, so the test waits until the budget
            ' label is no longer empty.
            App.WaitUntil(Function() App.Text(Main, Main.lblBudgBal) <> "", "the totals")
            Assert.EndsWith("-- " & Budget.Name, App.Text(Main, Main))
            ' $4,000.00 is Main Checking 1500 plus Savings 2500. Cash is not counted. $300.00 is
            ' the Visa debt of -300 shown as a positive amount. $450.00 is the Groceries and Rent
            ' allotments, 150 + 300. The Salary income allotment is left out.
            Assert.Equal("$4,000.00 $300.00 $450.00", Totals(App, Main))

            Dim Db As String = Budget.FilePath
            ' printf('%g') prints 1500 rather than 1500.0, so the sums compare as text. Each
            ' account's subquery adds its own Trans_Account rows.
            Assert.Equal("Main Checking:1500,Savings:2500", Query(Db, "SELECT group_concat(Name || ':' || (SELECT printf('%g', SUM(Amount)) FROM Trans_Account t WHERE t.Act_ID = a.Act_ID)) FROM Accounts a WHERE Type = 'Checking'"))
            Assert.Equal("Visa:-300", Query(Db, "SELECT group_concat(Name || ':' || (SELECT printf('%g', SUM(Amount)) FROM Trans_Account t WHERE t.Act_ID = a.Act_ID)) FROM Accounts a WHERE Type = 'Credit'"))
            ' SUM over these amounts comes back as a Double, so the expected value is written as
            ' 100.0.
            Assert.Equal(100.0, Query(Db, "SELECT SUM(Amount) FROM Trans_Account WHERE Act_ID = (SELECT Act_ID FROM Accounts WHERE Name = 'Cash')"))
            Assert.Equal("Salary,Gifts", Query(Db, "SELECT group_concat(Name) FROM Categories WHERE Type = 'Income'"))
            Assert.Equal("Groceries,Rent,Fun", Query(Db, "SELECT group_concat(Name) FROM Categories WHERE Type = 'Expense'"))
            ' Trans_ID 1 holds the allotments the wizard entered, paired here with their category
            ' names.
            Assert.Equal("Salary:500,Groceries:150,Rent:300", Query(Db, "SELECT group_concat(c.Name || ':' || printf('%g', a.Amount)) FROM Allotments a JOIN Categories c ON a.CatInc_ID = c.CatInc_ID WHERE a.Trans_ID = 1"))
            Assert.Equal("ry345", Query(Db, "SELECT Val FROM Vitals WHERE Characteristic = 'Crystal'"))
            ' The wizard's budget becomes the default that the next start opens.
            Assert.Equal(Budget.Name, ReadSettingsFile("DefaultVersion", "", 2, UserConfigFile))
        End Using
    End Sub

    <Fact>
    Public Sub WizardBalanceThatIsNoNumberIsRefusedAndCanBeCorrected()
        If AppDriver.InParent() Then Return
        AppDriver.FreshInstall()
        Using App As New AppDriver
            Budget.Welcome(App)
            Dim Setup As Initialize = App.WaitForm(Of Initialize)()
            App.Click(Setup, Setup.cbtNext)
            Dim Accounts As InitAccounts = App.Loaded(Of InitAccounts)()
            App.Type(Accounts, Accounts.txbAcctName, "Test Acct")
            App.Type(Accounts, Accounts.txbBalance, "abc")
            ' A balance that is not a number is refused when the box loses focus, before Save is
            ' clicked.
            App.Blur(Accounts, Accounts.txbBalance)
            Assert.Equal("Balance must be a numerical value.", App.Ok())
            App.Type(Accounts, Accounts.txbBalance, "250")
            App.Click(Accounts, Accounts.cbtSave)
            ' The list item must match exactly, with the padded name and the balance in
            ' parentheses, so the check passes only after the corrected 250 is saved.
            App.WaitUntil(Function() App.Ui(Accounts, Function() Accounts.lsbAccounts.Items.Cast(Of String).Contains("Test Acct      ($250.00)")), "the account with the corrected balance")
        End Using
    End Sub

    <Fact>
    Public Sub NextStartAsksThePasswordAndPostsTheWeeklyAllotments()
        If AppDriver.InParent() Then Return
        Budget.Restore()
        ' The budget's allotments two weeks back: the start posts the two Mondays since then.
        Query(Budget.FilePath, "UPDATE Allotments SET AlDate = datetime(AlDate, '-14 days')")
        Using App As New AppDriver
            Dim Entry As PasswordEntry = App.Loaded(Of PasswordEntry)()
            App.Type(Entry, Entry.txbPassword, "wrong")
            App.Click(Entry, Entry.cbtOK)
            ' A wrong password is refused and the entry form stays open, so the correct password
            ' can be typed into the same form.
            Assert.Equal("Incorrect password.", App.Ok())
            App.Type(Entry, Entry.txbPassword, Budget.Password)
            App.Click(Entry, Entry.cbtOK)
            Dim Main As MainScreen = App.WaitForm(Of MainScreen)()
            App.WaitUntil(Function() App.Text(Main, Main.lblBudgBal) <> "", "the totals")
            Assert.EndsWith("-- " & Budget.Name, App.Text(Main, Main))

            ' Weekly rates as BudgetControl computes them: Monthly 2000 and 800, Weekly 100 and 50; Gifts (0) gets none.
            Dim Rent As Decimal = 800D * 12 / 365.25D * 7, Salary As Decimal = 2000D * 12 / 365.25D * 7
            ' Worked example: Salary is 2000 * 12 / 365.25 * 7 = 459.9589 and Rent is 800 * 12 /
            ' 365.25 * 7 = 183.9836. The inner query groups the Trans_ID 10 allotments by
            ' category. n counts the postings, which is 2 for two Mondays. k = 1 keeps only
            ' categories whose postings are all equal, and MIN gives that single amount.
            Assert.Equal(String.Format("Salary:2:{0:0.0000},Groceries:2:100.0000,Rent:2:{1:0.0000},Fun:2:50.0000", Salary, Rent),
                         Query(Budget.FilePath, "SELECT group_concat(Name || ':' || n || ':' || printf('%.4f', Amount)) FROM (SELECT c.CatInc_ID, c.Name, COUNT(*) AS n, " &
                               "COUNT(DISTINCT a.Amount) AS k, MIN(a.Amount) AS Amount FROM Allotments a JOIN Categories c USING (CatInc_ID) WHERE a.Trans_ID = 10 GROUP BY c.CatInc_ID ORDER BY c.CatInc_ID) WHERE k = 1"))
            ' Only expense allotments raise the budget total: 450 + 2 * (100 + 183.9836 + 50) =
            ' 1117.9671, which formats as $1,117.97. Checking and credit are not changed by the
            ' posting.
            Assert.Equal("$4,000.00 $300.00 " & Format(450 + 2 * (100 + Rent + 50), "c"), Totals(App, Main))
            ' Opening the file leaves its database version at 2.3.
            Assert.Equal("2.3", Query(Budget.FilePath, "SELECT Val FROM Vitals WHERE Characteristic = 'Version'"))
        End Using
    End Sub

    ''' <summary>
    ''' A budget file at database version 2.0, 2.1 or 2.2: the blank 2.3 file without the columns that
    ''' VersionMgmt.CheckDBVers adds, holding one checking account, one expense category, an income,
    ''' an allotment and a reconciliation; the password in UserConfig below 2.2, in Vitals from 2.2.
    ''' </summary>
    Private Shared Sub MakeOldBudget(ByVal Name As String, ByVal Version As String)
        ' The file keeps an .mdb name but is opened through SqliteConnection, both here and in
        ' Query.
        Dim Db As String = Path.Combine(AppDriver.UserConfigDir, Name & ".mdb")
        File.Copy(Path.Combine(AppDriver.AppDir, "Reference", "BlankDatabase.mdb"), Db)
        Dim Sql As New Text.StringBuilder
        For Each Column As String In {"Accounts.LowBal_Alert", "Accounts.LowBal", "Accounts.AutoSync", "Accounts.LastSync", "Accounts.FI_Org", "Accounts.FI_ID",
                                      "Accounts.FI_Url", "Accounts.OFX_Routing", "Accounts.OFX_Account", "Accounts.OFX_ActType", "Accounts.OFX_Vers",
                                      "Accounts.OFX_UserID", "Accounts.OFX_Psw", "Categories.LowBal_Alert", "Categories.LowBal", "Transactions.FI_TID"}
            ' Split gives a two-element array, which AppendFormat takes as its arguments. For
            ' example, "Accounts.LowBal" becomes "ALTER TABLE Accounts DROP COLUMN LowBal;".
            Sql.AppendFormat("ALTER TABLE {0} DROP COLUMN {1};", Column.Split("."c))
        Next
        If Version = "2.2" Then
            Sql.Append("UPDATE Vitals SET Val = '2.2';")
            ' A 2.2 file already has MissedExp and FAChange. OpenUpgraded expects -25 and 125 to
            ' be kept as they are.
            Sql.Append("INSERT INTO Reconciliations (Recon_ID, ReconDate, FreeAssets, FAChange, MissedExp, LastTransID) VALUES (1001, @p0, 1000, 125, -25, 1001);")
        Else
            ' Below 2.2 the reconciliation table is rebuilt with the older Difference and
            ' ReconAssets columns. After the upgrade, OpenUpgraded expects these columns gone and
            ' expects the same MissedExp -25 and FAChange 125 as the 2.2 file has.
            Sql.Append("ALTER TABLE Reconciliations DROP COLUMN BudAssumptions; ALTER TABLE Reconciliations DROP COLUMN MissedExp; ALTER TABLE Reconciliations DROP COLUMN FAChange;")
            Sql.Append("ALTER TABLE Reconciliations ADD COLUMN Difference CURRENCY NOT NULL DEFAULT 0; ALTER TABLE Reconciliations ADD COLUMN ReconAssets CURRENCY NOT NULL DEFAULT 0;")
            Sql.Append("INSERT INTO Reconciliations (Recon_ID, ReconDate, FreeAssets, ReconAssets, Difference, LastTransID) VALUES (1001, @p0, 1000, 900, 25, 1001);")
            ' A 2.1 file keeps Vitals at 2.1. A 2.0 file has no Vitals table and no Per_Start
            ' column at all.
            Sql.Append(If(Version = "2.1", "UPDATE Vitals SET Val = '2.1';", "DROP TABLE Vitals; ALTER TABLE Categories DROP COLUMN Per_Start;"))
        End If
        Sql.Append("INSERT INTO Accounts (Act_ID, Name, Type, List_Position, IsPreferred, Created, Modified) VALUES (201, 'Old Checking', 'Checking', 1, 1, @p0, @p0);")
        ' Per_Start is named only when the version has the column, so the 2.0 insert lists one
        ' column and one value fewer.
        Sql.Append("INSERT INTO Categories (CatInc_ID, Type, Name, Per_Allotment, Periodicity, List_Position, Created, Modified" & If(Version = "2.0", ")", ", Per_Start)") &
                   " VALUES (201, 'Expense', 'Food', 70, 'Weekly', 1, @p0, @p0" & If(Version = "2.0", ");", ", @p0);"))
        Sql.Append("INSERT INTO Transactions (Trans_ID, Type, TrDate, Description, Created, Modified) VALUES (1001, 'Income', @p0, 'Pay', @p0, @p0);")
        Sql.Append("INSERT INTO Trans_Account VALUES (1001, 1001, 201, 600, '', 1, 1); INSERT INTO Trans_Category VALUES (1001, 1001, 101, 600);")
        Sql.Append("INSERT INTO Allotments VALUES (1001, 201, @p1, 70, 1);")
        ' @p0 is three days before today and @p1 is today, both at midnight and written as text.
        ' Only the allotment takes @p1.
        Query(Db, Sql.ToString, Today.AddDays(-3).ToString("yyyy-MM-dd HH:mm:ss"), Today.ToString("yyyy-MM-dd HH:mm:ss"))
        ' The password as the program saves it for the file's version: in UserConfig below 2.2, in Vitals from 2.2.
        PublicVariables.pblUsrConfigFile = UserConfigFile
        ' The connection type is looked up by name in the program's own assembly. It is built with
        ' a Jet connection string that names the file, so SavePassword stores "old" where the
        ' program does for this file's version.
        PublicRoutines.SavePassword(Name, Activator.CreateInstance(GetType(PublicRoutines).Assembly.GetType("System.Data.OleDb.OleDbConnection"), "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & Db), "old")
        ' The budget is registered under BudgetVersion with a path built from ConfigHome and
        ' SettingsFolder, joined with backslashes, and not with Db.
        UpdateSettingsFile("BudgetVersion", Name, AppDriver.ConfigHome & "\" & AppDriver.SettingsFolder & "\" & Name & ".mdb", 3, False, UserConfigFile)
    End Sub

    ''' <summary>Types the password of an old budget and checks what the main window and the upgraded file hold.</summary>
    Private Shared Sub OpenUpgraded(ByVal App As AppDriver, ByVal Name As String)
        ' Several old budgets open one after another, so the entry form is matched by the budget
        ' name it shows.
        Dim Entry As PasswordEntry = App.Loaded(Of PasswordEntry)(Function(f) f.txbVersion.Text = Name)
        App.Type(Entry, Entry.txbPassword, "old")
        App.Click(Entry, Entry.cbtOK)
        Dim Main As MainScreen = App.WaitForm(Of MainScreen)()
        ' Both the title and the $600.00 balance are awaited, so values left on screen from the
        ' budget opened before are never read.
        App.WaitUntil(Function() App.Text(Main, Main).EndsWith("-- " & Name) AndAlso App.Text(Main, Main.lblCheckBal) = "$600.00", Name & " opened")
        ' $600.00 is the Pay income. Credit is empty. $70.00 is the single Food allotment.
        Assert.Equal("$600.00 $0.00 $70.00", Totals(App, Main))
        Dim Db As String = Path.Combine(AppDriver.UserConfigDir, Name & ".mdb")
        ' After the upgrade, Vitals holds exactly these two values, the version first.
        Assert.Equal("2.3|qnf", Query(Db, "SELECT group_concat(Val, '|') FROM Vitals"))
        ' After the upgrade, UserConfig holds no Crystal entry for this budget.
        Assert.Equal("", ReadSettingsFile("Crystal", Name, 3, UserConfigFile))
        ' In SQLite, || with NULL gives NULL, so this match also shows that each added column was
        ' filled with 0 or an empty string and not left NULL.
        Assert.Equal("Old Checking|0|0|0||", Query(Db, "SELECT Name || '|' || LowBal_Alert || '|' || LowBal || '|' || AutoSync || '|' || FI_Url || '|' || OFX_Psw FROM Accounts WHERE Act_ID = 201"))
        Assert.Equal("Food|0|0", Query(Db, "SELECT Name || '|' || LowBal_Alert || '|' || LowBal FROM Categories WHERE CatInc_ID = 201"))
        ' Each subquery expects one row in its table. FI_TID is appended last and must be empty,
        ' because a NULL would null the whole string.
        Assert.Equal("Pay|600|600|70", Query(Db, "SELECT Description || '|' || (SELECT Amount FROM Trans_Account) || '|' || (SELECT Amount FROM Trans_Category) || '|' || (SELECT Amount FROM Allotments) || FI_TID FROM Transactions"))
        Assert.Equal("-25|125", Query(Db, "SELECT MissedExp || '|' || FAChange FROM Reconciliations WHERE Recon_ID = 1001"))
        ' The older Difference and ReconAssets columns are gone after the upgrade.
        Assert.Equal(0L, Query(Db, "SELECT COUNT(*) FROM pragma_table_info('Reconciliations') WHERE name IN ('Difference', 'ReconAssets')"))
        ' Below 2.2 there was no income category: the upgrade makes one.
        Assert.Equal(If(Name = "Old22", 0L, 1L), Query(Db, "SELECT COUNT(*) FROM Categories WHERE Type = 'Income' AND Name = 'Various income'"))
    End Sub

    <Fact>
    Public Sub OlderDatabaseVersionsAreUpgradedWhenOpenedAndKeepTheirRows()
        If AppDriver.InParent() Then Return
        Budget.Restore()
        MakeOldBudget("Old20", "2.0")
        MakeOldBudget("Old21", "2.1")
        MakeOldBudget("Old22", "2.2")
        ' Old20 is made the default, so the start opens it first. The other two are then opened
        ' through the menu.
        UpdateSettingsFile("DefaultVersion", "Old20", "", 2, False, UserConfigFile)
        Using App As New AppDriver
            OpenUpgraded(App, "Old20")
            Dim Main As MainScreen = App.WaitForm(Of MainScreen)()
            For Each Name As String In {"Old21", "Old22"}
                App.Click(Main, Main.mnuOpen)
                Dim Pick As SelectVers = App.Loaded(Of SelectVers)()
                App.Ui(Pick, Sub() Pick.lsbVersions.SelectedItem = Name)
                App.Click(Pick, Pick.cbtSelect)
                OpenUpgraded(App, Name)
                ' The message is answered only after OpenUpgraded has checked the switched budget.
                Assert.Equal("Version changed.", App.Ok())
            Next
        End Using
    End Sub

End Class
