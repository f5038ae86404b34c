Imports TelleVia
Imports Mono.Data.Sqlite

''' <summary>Tools > Account Manager: the account lists, new/change/delete, alerts, the ledger and import into an account.</summary>
Public Class AccountTests

    ''' <summary>
    ''' Each expected row is the grid cells' shown texts joined by "|", so a trailing "|" is an
    ''' empty last column; the fixture lists Main Checking and Savings as checking, Visa as credit,
    ''' and five special accounts with Checking Deleted at index 3.
    ''' </summary>
    <Fact>
    Public Sub ManagerListsAccountsAndKeepsSavedOrder()
        If AppDriver.InParent() Then Return
        Using App As AppDriver = Budget.Open()
            Dim Mgr As AcctManager = OpenManager(App)
            ' The "**" after a name follows the preferred flag: when the later tests make another
            ' account preferred, the rows show it there and Main Checking loses it, so only one
            ' account carries it at a time.
            AssertRows({"Main Checking **|$1,500.00|", "Savings|$2,500.00|"}, App, Mgr, Mgr.dgvChecking)
            AssertRows({"Visa|$300.00|"}, App, Mgr, Mgr.dgvCredit)
            AssertRows({"Cash|", "Other Debt|$0.00", "Receivables|$0.00", "Checking Deleted|", "Credit Deleted|"}, App, Mgr, Mgr.dgvSpecial)
            ' Savings up, then down and up again; Save Order keeps it for the next opening.
            SelectRow(App, Mgr, Mgr.dgvChecking, 1)
            ' Savings starts at row 1, so the first Up puts it at row 0 and the second Up hits the
            ' top, whose message text App.Ok returns.
            App.Click(Mgr, Mgr.cbtUpChecking)
            App.Click(Mgr, Mgr.cbtUpChecking)
            Assert.Equal("First item cannot be moved up.", App.Ok())
            ' Down then Up leaves Savings at row 0 again, which the assertion after the idle wait
            ' checks.
            App.Click(Mgr, Mgr.cbtDownChecking)
            App.Click(Mgr, Mgr.cbtUpChecking)
            App.Idle(Mgr)
            AssertRows({"Savings|$2,500.00|", "Main Checking **|$1,500.00|"}, App, Mgr, Mgr.dgvChecking)
            App.Click(Mgr, Mgr.cbtOrder)
            ' Save Order first asks a question, and only after Yes is the confirmation message
            ' shown.
            App.Answer("Yes")
            Assert.Equal("New sort order saved.", App.Ok())
            ' OpenManager waits for a form other than the open one, so these rows come from a new
            ' manager reading the saved order.
            Mgr = OpenManager(App)
            AssertRows({"Savings|$2,500.00|", "Main Checking **|$1,500.00|"}, App, Mgr, Mgr.dgvChecking)
        End Using
    End Sub

    <Fact>
    Public Sub AutoSyncAccountShowsMarkerAndSyncButton()
        If AppDriver.InParent() Then Return
        Using App As AppDriver = Budget.Open()
            Dim Mgr As AcctManager = OpenManager(App)
            ' With no AutoSync account, the Sync button stays hidden.
            Assert.False(App.Ui(Mgr, Function() Mgr.cbtSync.Visible))
            ' The AutoSync settings button of AcctChange is hidden by its designer, so the flag is set in the database.
            Execute("UPDATE Accounts SET AutoSync = 1 WHERE Name = @Name", "Savings")
            Mgr = OpenManager(App)
            Assert.True(App.Ui(Mgr, Function() Mgr.cbtSync.Visible))
            ' Only Savings gets "AutoSync" in its last column; Main Checking's stays empty.
            AssertRows({"Main Checking **|$1,500.00|", "Savings|$2,500.00|AutoSync"}, App, Mgr, Mgr.dgvChecking)
            Execute("UPDATE Accounts SET AutoSync = 1 WHERE Name = @Name", "Visa")
            Mgr = OpenManager(App)
            ' Credit accounts show the flag in their own column, colCrdSync, read by name.
            Assert.Equal("AutoSync", App.Ui(Mgr, Function() Mgr.dgvCredit.Item("colCrdSync", 0).FormattedValue))
        End Using
    End Sub

    <Fact>
    Public Sub NewAccountsOnePreferredAndDuplicateNameRefused()
        If AppDriver.InParent() Then Return
        Using App As AppDriver = Budget.Open()
            Dim Mgr As AcctManager = OpenManager(App)
            ' Making Credit Union preferred takes "**" from Main Checking; its number 12345678
            ' shows as "(**5678)", the last four digits, while Store Card with no number shows no
            ' suffix.
            NewAccount(App, Mgr, "Credit Union", False, "12345678", True)
            NewAccount(App, Mgr, "Store Card", True, "", False)
            AssertRows({"Main Checking|$1,500.00|", "Savings|$2,500.00|", "Credit Union **  (**5678)|$0.00|"}, App, Mgr, Mgr.dgvChecking)
            AssertRows({"Visa|$300.00|", "Store Card|$0.00|"}, App, Mgr, Mgr.dgvCredit)
            ' group_concat returning the single name proves no other account kept IsPreferred = 1.
            Assert.Equal("Credit Union", Scalar("SELECT group_concat(Name) FROM Accounts WHERE IsPreferred = 1"))
            ' A name that exists already (in any case) is refused and the form stays open.
            App.Click(Mgr, Mgr.cbtNewAcct)
            Dim Entry As AcctNew = App.WaitForm(Of AcctNew)()
            ' Lower-case "savings" checks that the compare against the existing "Savings" ignores
            ' case.
            App.Type(Entry, Entry.txbAcctName, "savings")
            App.Click(Entry, Entry.cbtSave)
            Assert.Equal("Name already exists.  Please choose a new Name.", App.Ok())
            ' The form stays open after the refusal, so it is closed by hand and waited on before
            ' counting.
            Assert.True(App.IsOpen(Of AcctNew)())
            App.Click(Entry, Entry.cbtClose)
            App.WaitGone(Of AcctNew)()
            ' Three checking accounts: Main Checking, Savings and Credit Union; the scalar is
            ' compared as a Long.
            Assert.Equal(3L, Scalar("SELECT COUNT(*) FROM Accounts WHERE Type = 'Checking'"))
        End Using
    End Sub

    <Fact>
    Public Sub ChangeAccountAndLowBalanceAlert()
        If AppDriver.InParent() Then Return
        Using App As AppDriver = Budget.Open()
            Dim Mgr As AcctManager = OpenManager(App)
            ' Row 1 of the checking grid is Savings, so the changes below rename it and give it a
            ' 2,000 alert level.
            Dim Change As AcctChange = ChangeAccount(App, Mgr, Mgr.dgvChecking, 1)
            App.Ui(Change, Sub()
                               Change.txbAcctName.Text = "Rainy Day"
                               Change.txbAcctNum.Text = "987654321"
                               Change.txbAcctNotes.Text = "For emergencies"
                               Change.chbPreferred.Checked = True
                               Change.txbLowBalance.Text = "2000"
                           End Sub)
            ' After the blur, the typed 2000 is expected back as "$2,000.00".
            App.Blur(Change, Change.txbLowBalance)
            Assert.Equal("$2,000.00", App.Text(Change, Change.txbLowBalance))
            App.Click(Change, Change.cbtSave)
            App.WaitGone(Of AcctChange)()
            ' Number 987654321 shows as "(**4321)", and preferred now moves "**" from Main
            ' Checking to Rainy Day.
            AssertRows({"Main Checking|$1,500.00|", "Rainy Day **  (**4321)|$2,500.00|"}, App, Mgr, Mgr.dgvChecking)
            ' The account notes are shown as the name cell's tooltip.
            Assert.Equal("For emergencies", App.Ui(Mgr, Function() Mgr.dgvChecking.Item("colChkAccount", 1).ToolTipText))
            ' Below the alert level the main window's account alert lists it; back above, the alert goes.
            Post(App, "Rainy Day", "600", "Groceries", "Big shop")
            Dim Alert As AcctAlerts = App.WaitForm(Of AcctAlerts)()
            Assert.Equal("Rainy Day", App.Text(Alert, Alert.lblAccount))
            Assert.Equal("$1,900.00", App.Text(Alert, Alert.lblBalance))
            ' A transfer of 200 from Main Checking gives 1,900 + 200 = 2,100, above the level, so
            ' the alert closes; no category is set for a transfer.
            Post(App, "Main Checking", "200", Nothing, "Top up", "Rainy Day")
            App.WaitGone(Of AcctAlerts)()
            ' 2,100 − 150 = 1,950, below the level again.
            Post(App, "Rainy Day", "150", "Groceries", "Second shop")
            Alert = App.WaitForm(Of AcctAlerts)()
            Assert.Equal("$1,950.00", App.Text(Alert, Alert.lblBalance))
            ' Closed by the user, it opens again at the next change below the level.
            App.Post(Alert, Sub() Alert.Close())
            App.WaitGone(Of AcctAlerts)()
            ' 1,950 − 10 = 1,940, still below 2,000, so the reopened alert shows that.
            Post(App, "Rainy Day", "10", "Groceries", "Third shop")
            Alert = App.WaitForm(Of AcctAlerts)()
            Assert.Equal("$1,940.00", App.Text(Alert, Alert.lblBalance))
        End Using
    End Sub

    <Fact>
    Public Sub CategoryLowBalanceAlertShowsAndGoes()
        If AppDriver.InParent() Then Return
        Using App As AppDriver = Budget.Open()
            ' This test works through the Budget Manager, not the Account Manager, and sets a 100
            ' alert level on the Groceries category.
            Dim Main As MainScreen = App.WaitForm(Of MainScreen)()
            App.Click(Main, Main.mnuBudMgr)
            Dim Mgr As BudgetManager = App.WaitForm(Of BudgetManager)()
            ' Categories are radio buttons at some depth inside the manager, so AllControls
            ' searches all of them for the one whose trimmed text is Groceries.
            App.Ui(Mgr, Sub() AllControls(Mgr).OfType(Of RadioButton).First(Function(r) r.Text.Trim = "Groceries").Checked = True)
            App.Click(Mgr, Mgr.tmuChangeCat)
            Dim Change As CategChange = App.WaitForm(Of CategChange)()
            App.Type(Change, Change.txbLowBalance, "100")
            App.Click(Change, Change.cbtSave)
            App.WaitGone(Of CategChange)()
            ' Setting the level alone opens no alert, since Groceries starts above 100.
            Assert.False(App.IsOpen(Of CategAlerts)())
            Post(App, "Main Checking", "60", "Groceries", "Weekly shop")
            ' The alert's $90.00 after a 60 expense means Groceries stood at 150 before it.
            Dim Alert As CategAlerts = App.WaitForm(Of CategAlerts)()
            Assert.Equal("Groceries", App.Text(Alert, Alert.lblCategory))
            Assert.Equal("$90.00", App.Text(Alert, Alert.lblBalance))
            ' A negative amount is a refund: 90 + 20 = 110, back above 100, so the alert closes.
            Post(App, "Main Checking", "-20", "Groceries", "Refund")
            App.WaitGone(Of CategAlerts)()
        End Using
    End Sub

    <Fact>
    Public Sub ArchiveHidesFromPostingAndDeleteKeepsHistory()
        If AppDriver.InParent() Then Return
        Using App As AppDriver = Budget.Open()
            Dim Mgr As AcctManager = OpenManager(App)
            ' The preferred account is refused.
            SelectRow(App, Mgr, Mgr.dgvChecking, 0)
            App.Click(Mgr, Mgr.cbtDeleteAcct)
            Assert.StartsWith("Preferred accounts cannot be deleted.", App.Ok())
            ' Archive (the dialog's default choice): still listed, no longer offered for posting.
            Dim Ask As DelOrArchAct = DeleteAccount(App, Mgr, 1)
            Assert.Equal("Savings", App.Text(Ask, Ask.txbAccount))
            App.Click(Ask, Ask.cbtContinue)
            App.WaitGone(Of DelOrArchAct)()
            AssertRows({"Main Checking **|$1,500.00|", "Savings (archived)|$2,500.00|"}, App, Mgr, Mgr.dgvChecking)
            ' Archived, Savings keeps its row and balance but is missing from the accounts Post
            ' offers.
            Assert.DoesNotContain(PostingAccounts(App), Function(a) a.StartsWith("Savings"))
            ' Un-archived through Change, it is offered again.
            Dim Change As AcctChange = ChangeAccount(App, Mgr, Mgr.dgvChecking, 1)
            ' Change can clear the archived flag, which puts Savings back among the posting
            ' accounts.
            Assert.True(App.Ui(Change, Function() Change.chbArchived.Enabled))
            App.Ui(Change, Sub() Change.chbArchived.Checked = False)
            App.Click(Change, Change.cbtSave)
            App.WaitGone(Of AcctChange)()
            AssertRows({"Main Checking **|$1,500.00|", "Savings|$2,500.00|"}, App, Mgr, Mgr.dgvChecking)
            ' "Savings " with a space matches the posting entry's form, which Post's Pick also
            ' relies on.
            Assert.Contains(PostingAccounts(App), Function(a) a.StartsWith("Savings "))
            ' Delete: the account goes, its history moves to Checking Deleted with its total.
            Ask = DeleteAccount(App, Mgr, 1)
            ' Choosing Delete instead removes the Accounts row while its 2,500 of transactions
            ' remain summed elsewhere.
            App.Ui(Ask, Sub() Ask.rbtDelete.Checked = True)
            App.Click(Ask, Ask.cbtContinue)
            App.WaitGone(Of DelOrArchAct)()
            AssertRows({"Main Checking **|$1,500.00|"}, App, Mgr, Mgr.dgvChecking)
            Assert.Equal(0L, Scalar("SELECT COUNT(*) FROM Accounts WHERE Name = 'Savings'"))
            Assert.Equal(2500.0, Scalar("SELECT SUM(Amount) FROM Trans_Account WHERE Act_ID = 104"))
            ' Index 3 of the special grid is Checking Deleted, whose ledger's last balance shows
            ' the 2,500 moved there.
            SelectRow(App, Mgr, Mgr.dgvSpecial, 3)
            App.Click(Mgr, Mgr.cbtLedger)
            Dim Ledger As AccountLedger = App.WaitForm(Of AccountLedger)()
            Assert.Equal("Account Ledger - Checking Deleted", App.Text(Ledger, Ledger))
            Assert.Equal("$2,500.00", App.Ui(Ledger, Function() Ledger.dgvLedger.Item("colBalance", Ledger.dgvLedger.RowCount - 1).FormattedValue))
        End Using
    End Sub

    <Fact>
    Public Sub LedgerShowsRunningBalanceAndKeepsVerification()
        If AppDriver.InParent() Then Return
        Using App As AppDriver = Budget.Open()
            ' Mgr is filled in by OpenLedger through ByRef, so the double-click below reaches the
            ' same manager.
            Dim Mgr As AcctManager = Nothing
            Dim Ledger As AccountLedger = OpenLedger(App, Mgr)
            Assert.Equal("Checking Account Ledger : Main Checking", App.Text(Ledger, Ledger.lblTitle))
            Dim Today As String = Date.Today.ToString("M/d/yyyy")
            ' Fields are Trans#, date, an empty field, description, withdrawal, deposit, verified,
            ' running balance and a balance of verified rows; Coffee's 40 makes 1,500 − 40 = 1,460
            ' running while the verified balance stays 1,500, and only verified rows end with "*".
            AssertRows({"1001|" & Today & "||Initial Balance - Checking||$1,500.00|True|$1,500.00|$1,500.00|*",
                        "1005|" & Today & "||Coffee|$40.00||False|$1,460.00|$1,500.00|"}, App, Ledger, Ledger.dgvLedger)
            ' A mouse tick, saved, is kept by the next opening (here by double-click in the manager).
            ClickCell(App, Ledger, Ledger.dgvLedger, "colVerified", 1)
            App.Click(Ledger, Ledger.tsbSave)
            Assert.Equal("Changes saved.", App.Ok())
            Assert.True(CBool(Scalar("SELECT IsVerified FROM Trans_Account WHERE Trans_ID = 1005")))
            ' Double-clicking cell (0,0), Main Checking, opens a second ledger while the first
            ' stays open, hence the wait for a different form.
            App.DoubleClickCell(Mgr, Mgr.dgvChecking, 0, 0)
            Ledger = DirectCast(App.WaitFor(Function(f) TypeOf f Is AccountLedger AndAlso f IsNot Ledger, "a second ledger"), AccountLedger)
            ' Now ticked, Coffee brings the verified balance to 1,460 and gets the "*".
            AssertRows({"1001|" & Today & "||Initial Balance - Checking||$1,500.00|True|$1,500.00|$1,500.00|*",
                        "1005|" & Today & "||Coffee|$40.00||True|$1,460.00|$1,460.00|*"}, App, Ledger, Ledger.dgvLedger)
            ' The V key on the Verified cell turns it off again.
            App.Ui(Ledger, Sub()
                               ' Focus and the current cell together put the V key on Coffee's
                               ' Verified cell.
                               Ledger.dgvLedger.Focus()
                               Ledger.dgvLedger.CurrentCell = Ledger.dgvLedger.Item("colVerified", 1)
                           End Sub)
            App.Key(Ledger, "v")
            ' The untick shows at once, the verified balance back to 1,500, but it reaches the
            ' database only after the next Save.
            Assert.Equal("1005|" & Today & "||Coffee|$40.00||False|$1,460.00|$1,500.00|", Rows(App, Ledger, Ledger.dgvLedger)(1))
            App.Click(Ledger, Ledger.tsbSave)
            Assert.Equal("Changes saved.", App.Ok())
            Assert.False(CBool(Scalar("SELECT IsVerified FROM Trans_Account WHERE Trans_ID = 1005")))
        End Using
    End Sub

    <Fact>
    Public Sub LedgerCopiesOpensTheTransactionAndItsHelp()
        If AppDriver.InParent() Then Return
        Using App As AppDriver = Budget.Open()
            Dim Ledger As AccountLedger = OpenLedger(App, Nothing)
            App.Click(Ledger, Ledger.tsbCopy)
            Assert.Equal("Ledger has been copied to your system clipboard", App.Ok())
            ' The clipboard text split at each carriage return gives the header and two rows with
            ' no break after the last; Contains tolerates a line feed left at the start of a
            ' piece.
            Dim Copied As String() = App.Ui(Ledger, Function() Clipboard.GetText()).Split(vbCr(0))
            Assert.Equal(3, Copied.Length)
            Assert.StartsWith("Trans#" & vbTab, Copied(0))
            Assert.Contains(vbTab & "Coffee" & vbTab & "$40.00" & vbTab & vbTab & "False" & vbTab & "$1,460.00" & vbTab & "$1,500.00" & vbTab, Copied(2))
            ' A double-click on a transaction opens it for change.
            App.DoubleClickCell(Ledger, Ledger.dgvLedger, App.Ui(Ledger, Function() Ledger.dgvLedger.Columns("colDescription").Index), 1)
            Dim Opened As TransChange = App.Loaded(Of TransChange)()
            Assert.Equal("Coffee", App.Text(Opened, Opened.txbDescription))
            App.Click(Opened, Opened.cbtClose)
            App.WaitGone(Of TransChange)()
            ' Change opens the selected transaction.
            App.Ui(Ledger, Sub() Ledger.dgvLedger.CurrentCell = Ledger.dgvLedger.Item("colDescription", 1))
            App.Click(Ledger, Ledger.tsbChange)
            ' Change first asks for a transaction ID, filled with the selected row's 1005.
            Dim Entry As ChangeTransIDEntry = App.WaitForm(Of ChangeTransIDEntry)()
            Assert.Equal("1005", App.Text(Entry, Entry.txbTransID))
            App.Click(Entry, Entry.cbtOK)
            Dim Change As TransChange = App.WaitForm(Of TransChange)()
            Assert.Equal("Coffee", App.Text(Change, Change.txbDescription))
            App.Click(Change, Change.cbtClose)
            App.WaitGone(Of TransChange)()
            ' Help opens the manual at the chapter on balancing.
            App.Click(Ledger, Ledger.tsbHelp)
            Dim Help As HelpView = App.WaitForm(Of HelpView)()
            Assert.Equal("User Manual", App.Text(Help, Help))
            ' The help's text from the selection start begins with the balancing chapter heading.
            Assert.StartsWith("6. Balancing Accounts", App.Ui(Help, Function() Help.rtbDocView.Text.Substring(Help.rtbDocView.SelectionStart)))
        End Using
    End Sub

    <Fact>
    Public Sub ImportTextFileIntoSelectedAccount()
        If AppDriver.InParent() Then Return
        Using App As AppDriver = Budget.Open()
            Dim Day As String = Date.Today.ToString("M/d/yyyy")
            ' Each line is date, a check number (empty or 77), description and amount, split by
            ' tabs.
            Dim TextFile As String = Path.Combine(AppDriver.WorkDir, "savings.txt")
            ' Deposits only: a withdrawal row needs the import grid's category, which Mono leaves
            ' unbound in UploadTransTemplate (reported; that form belongs to the import tests).
            File.WriteAllText(TextFile, Day & vbTab & vbTab & "Cashback" & vbTab & "12.50" & vbCrLf & Day & vbTab & "77" & vbTab & "Interest" & vbTab & "250.00" & vbCrLf)
            Dim Mgr As AcctManager = OpenManager(App)
            SelectRow(App, Mgr, Mgr.dgvChecking, 1)
            App.Click(Mgr, Mgr.cbtImport)
            Dim Kind As UploadType = App.WaitForm(Of UploadType)()
            ' The click lands 10 pixels right and 5 down inside the fourth list item's rectangle,
            ' as a mouse does, and opens the text import.
            App.MouseClick(Kind, Kind.lsbTypes, App.Ui(Kind, Function() Kind.lsbTypes.GetItemRectangle(3).Location + New Drawing.Size(10, 5)))
            Dim Import As UploadTXT = App.WaitForm(Of UploadTXT)()
            ' The import's account list starts on the account selected in the manager, row 1,
            ' Savings.
            Assert.StartsWith("Savings ", App.Ui(Import, Function() CStr(Import.cmbAccounts.SelectedItem)))
            App.Type(Import, Import.txbFilePath, TextFile)
            App.Click(Import, Import.cbtUpload)
            Dim Rows As UploadTransTemplate = App.WaitForm(Of UploadTransTemplate)()
            Assert.StartsWith("New transaction for account - Savings", App.Text(Rows, Rows.lblTitle))
            App.Click(Rows, Rows.cbtUpload)
            Assert.Equal("Import complete", App.Ok())
            App.WaitGone(Of UploadTXT)()
            ' 2,500 + 12.50 + 250.00 = 2,762.50.
            Assert.Equal(2762.5, Scalar("SELECT SUM(Amount) FROM Trans_Account WHERE Act_ID = 202"))
            ' Trans_ID above 1004 selects only the two imported rows.
            Assert.Equal("Cashback,Interest", Scalar("SELECT group_concat(Description) FROM Transactions WHERE Trans_ID > 1004"))
            Dim Main As MainScreen = App.WaitForm(Of MainScreen)()
            ' The main window's total is 1,500 + 2,762.50 = 4,262.50.
            Assert.Equal("$4,262.50", App.Text(Main, Main.lblCheckBal))
        End Using
    End Sub

    ''' <summary>Opens the Account Manager from the Tools menu (a new one replaces one already open).</summary>
    Private Shared Function OpenManager(ByVal App As AppDriver) As AcctManager
        Dim Main As MainScreen = App.WaitForm(Of MainScreen)()
        ' Old is Nothing when no manager is open; remembering it keeps the wait below from picking
        ' the form already there.
        Dim Old As Form = App.Forms.FirstOrDefault(Function(f) TypeOf f Is AcctManager)
        App.Click(Main, Main.mnuActMgr)
        Dim Mgr As AcctManager = DirectCast(App.WaitFor(Function(f) TypeOf f Is AcctManager AndAlso f IsNot Old, "AcctManager"), AcctManager)
        ' A window manager activates the new window; its first activation clears the grids' selection.
        App.Activate(Mgr)
        ' Callers select rows right after this returns; waiting for an empty checking selection
        ' means the clearing on activation is over and cannot undo theirs.
        App.WaitUntil(Function() App.Ui(Mgr, Function() Mgr.dgvSpecial.RowCount > 0 AndAlso Mgr.dgvChecking.SelectedRows.Count = 0), "the account lists shown")
        Return Mgr
    End Function

    ''' <summary>Selects a row of a grid as a click on it does.</summary>
    Private Shared Sub SelectRow(ByVal App As AppDriver, ByVal Owner As Form, ByVal Grid As DataGridView, ByVal Row As Integer)
        ' Setting CurrentCell to the row's first cell and also Selected gives both the current row
        ' and a selected row, which the manager's buttons read.
        App.Ui(Owner, Sub()
                          Grid.CurrentCell = Grid(0, Row)
                          Grid.Rows(Row).Selected = True
                      End Sub)
    End Sub

    ''' <summary>
    ''' Both radio buttons are set so the account type never depends on the form's default; the wait
    ''' for the form to close means a refused save fails here.
    ''' </summary>
    Private Shared Sub NewAccount(ByVal App As AppDriver, ByVal Mgr As AcctManager, ByVal Name As String, ByVal Credit As Boolean, ByVal Number As String, ByVal Preferred As Boolean)
        App.Click(Mgr, Mgr.cbtNewAcct)
        Dim Entry As AcctNew = App.WaitForm(Of AcctNew)()
        App.Ui(Entry, Sub()
                          Entry.txbAcctName.Text = Name
                          Entry.rbtCredit.Checked = Credit
                          Entry.rbtChecking.Checked = Not Credit
                          Entry.txbAcctNum.Text = Number
                          Entry.chbPreferred.Checked = Preferred
                      End Sub)
        App.Click(Entry, Entry.cbtSave)
        App.WaitGone(Of AcctNew)()
    End Sub

    ''' <summary>Selects an account and opens Change for it.</summary>
    Private Shared Function ChangeAccount(ByVal App As AppDriver, ByVal Mgr As AcctManager, ByVal Grid As DataGridView, ByVal Row As Integer) As AcctChange
        SelectRow(App, Mgr, Grid, Row)
        App.Click(Mgr, Mgr.cbtChangeAcct)
        Return App.WaitForm(Of AcctChange)()
    End Function

    ''' <summary>
    ''' It always works on the checking grid, where Savings is.
    ''' </summary>
    Private Shared Function DeleteAccount(ByVal App As AppDriver, ByVal Mgr As AcctManager, ByVal Row As Integer) As DelOrArchAct
        SelectRow(App, Mgr, Mgr.dgvChecking, Row)
        App.Click(Mgr, Mgr.cbtDeleteAcct)
        Return App.WaitForm(Of DelOrArchAct)()
    End Function

    ''' <summary>Posts a 40.00 expense "Coffee" (transaction 1005) from Main Checking and opens its ledger with the Ledger button.</summary>
    Private Shared Function OpenLedger(ByVal App As AppDriver, ByRef Mgr As AcctManager) As AccountLedger
        ' A new manager is opened after posting so its grid is read after the Coffee transaction;
        ' row 0 is Main Checking.
        Post(App, "Main Checking", "40", "Groceries", "Coffee")
        Mgr = OpenManager(App)
        SelectRow(App, Mgr, Mgr.dgvChecking, 0)
        App.Click(Mgr, Mgr.cbtLedger)
        Return App.WaitForm(Of AccountLedger)()
    End Function

    ''' <summary>Posts an expense (or, with a target account, a transfer) through Transactions > Post.</summary>
    Private Shared Sub Post(ByVal App As AppDriver, ByVal Account As String, ByVal Amount As String, ByVal Category As String, ByVal Description As String, Optional ByVal Target As String = Nothing)
        Dim Entry As TransPost = TransactionTests.OpenPost(App, App.WaitForm(Of MainScreen)())
        ' Pick gives the index of the first item starting with the name and a space, or -1, which
        ' leaves the box with no selection.
        Dim Pick = Function(Box As ComboBox, Name As String) Box.Items.Cast(Of String).ToList.FindIndex(Function(i) i.StartsWith(Name & " "))
        App.Ui(Entry, Sub()
                          Entry.rbtTransfer.Checked = Target IsNot Nothing
                          Entry.cmbAccount.SelectedIndex = Pick(Entry.cmbAccount, Account)
                          If Target IsNot Nothing Then Entry.cmbTrgtAcct.SelectedIndex = Pick(Entry.cmbTrgtAcct, Target)
                          If Category IsNot Nothing Then Entry.cmbCategory.SelectedItem = Category
                          Entry.txbAmount.Text = Amount
                          Entry.txbDescription.Text = Description
                      End Sub)
        ' The click is posted, and only a negative amount is then met by the refund question,
        ' answered Yes.
        App.Post(Entry, Sub() Entry.cbtSave.PerformClick())
        If Amount.StartsWith("-") Then
            Dim Refund As CheckNegExp = App.WaitForm(Of CheckNegExp)()
            App.Click(Refund, Refund.cbtYes)
        End If
        ' The save empties the description box, which marks the transaction as stored before Post
        ' is closed.
        App.WaitUntil(Function() App.Text(Entry, Entry.txbDescription) = "", "the transaction saved")
        TransactionTests.ClosePost(App, Entry)
    End Sub

    ''' <summary>The accounts Transactions > Post offers.</summary>
    Private Shared Function PostingAccounts(ByVal App As AppDriver) As List(Of String)
        Dim Entry As TransPost = TransactionTests.OpenPost(App, App.WaitForm(Of MainScreen)())
        ' The names are copied into a list before the form closes.
        Dim Names As List(Of String) = App.Ui(Entry, Function() Entry.cmbAccount.Items.Cast(Of String).ToList)
        TransactionTests.ClosePost(App, Entry)
        Return Names
    End Function

    ''' <summary>Clicks the middle of a grid cell with the mouse.</summary>
    Private Shared Sub ClickCell(ByVal App As AppDriver, ByVal Owner As Form, ByVal Grid As DataGridView, ByVal Column As String, ByVal Row As Integer)
        ' With cutOverflow False the whole cell's box is returned; a cell at x 100, width 50 gives
        ' x 125 for the click.
        Dim Box As Drawing.Rectangle = App.Ui(Owner, Function() Grid.GetCellDisplayRectangle(Grid.Columns(Column).Index, Row, False))
        App.MouseClick(Owner, Grid, New Drawing.Point(Box.X + Box.Width \ 2, Box.Y + Box.Height \ 2))
    End Sub

    ''' <summary>A control's controls at every depth.</summary>
    Private Shared Function AllControls(ByVal Parent As Control) As IEnumerable(Of Control)
        ' Each control comes before all of its children, searched to any depth.
        Return Parent.Controls.Cast(Of Control).SelectMany(Function(c) {c}.Concat(AllControls(c)))
    End Function

    ''' <summary>Asserts the rows a grid shows, once the program has refreshed it.</summary>
    Private Shared Sub AssertRows(ByVal Expected As String(), ByVal App As AppDriver, ByVal Owner As Form, ByVal Grid As DataGridView)
        Try
            ' A timeout is swallowed so that the Assert.Equal below reports the actual rows
            ' against the expected ones.
            App.WaitUntil(Function() Rows(App, Owner, Grid).SequenceEqual(Expected), "the grid's rows")
        Catch ex As TimeoutException
        End Try
        Assert.Equal(Expected, Rows(App, Owner, Grid))
    End Sub

    ''' <summary>The rows of a grid as the user reads them: the cells' shown texts joined by "|".</summary>
    Private Shared Function Rows(ByVal App As AppDriver, ByVal Owner As Form, ByVal Grid As DataGridView) As String()
        ' A cell with no formatted value counts as "", so it still adds a field between the "|"
        ' separators.
        Return App.Ui(Owner, Function() Grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) String.Join("|", r.Cells.Cast(Of DataGridViewCell).Select(Function(c) CStr(If(c.FormattedValue, ""))))).ToArray)
    End Function

    ''' <summary>One value from the budget database.</summary>
    Private Shared Function Scalar(ByVal Sql As String) As Object
        ' Each call opens its own connection to the budget file and closes it after one read.
        Using Db As New SqliteConnection("Data Source=" & Budget.FilePath)
            Db.Open()
            Using Cmd As New SqliteCommand(Sql, Db)
                ' The result comes back as SQLite types it: COUNT as Long, a SUM of amounts as
                ' Double, group_concat as String.
                Return Cmd.ExecuteScalar
            End Using
        End Using
    End Function

    ''' <summary>Runs one statement with a @Name parameter on the budget database.</summary>
    Private Shared Sub Execute(ByVal Sql As String, ByVal Name As String)
        Using Db As New SqliteConnection("Data Source=" & Budget.FilePath)
            Db.Open()
            Using Cmd As New SqliteCommand(Sql, Db)
                ' The name is passed as a parameter and never written into the SQL text.
                Cmd.Parameters.AddWithValue("@Name", Name)
                Cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

End Class
