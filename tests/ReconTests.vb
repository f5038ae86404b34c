Imports System.Runtime.InteropServices
Imports Mono.Data.Sqlite
Imports TelleVia

''' <summary>Tools > Reconciliation on the budget the program made: entry, figures, save, history, details, steps, first start.</summary>
Public Class ReconTests

    ' What the kept budget gives before any posting: checking 4,000, credit 300, budgeted 450, income allotted 500,
    ' income receipts 4,100 (both checking accounts and the cash account's opening balance), Free expenses 300.
    Private Const CheckingBal As Decimal = 4000, CreditBal As Decimal = 300, Budgeted As Decimal = 450, Undistributed As Decimal = 50
    Private Const Receipts As Decimal = 4100, IncomeAllotted As Decimal = 500, FreeExpenses As Decimal = 300

#Region "Jobs"

    <Fact>
    Public Sub EntryRefusesNonNumbersAndWizardTotalsEarlyLessLateIncome()
        If AppDriver.InParent() Then Return
        Using App As AppDriver = OpenBudget()
            Dim Main As MainScreen = App.WaitForm(Of MainScreen)()
            Dim Entry As ReconEntry = OpenEntry(App, Main)
            ' Cancel clicked with the mouse from an edited box keeps the cash as it was, and asks nothing.
            Dim Cash As String = App.Text(Entry, Entry.txbCash)
            For Each Typed As String In {"500", "abc"}
                TypeIn(App, Entry, Entry.txbCash, Typed)
                App.MouseClick(Entry, Entry.cbtCancel)
                App.WaitGone(Of ReconEntry)()
                Entry = OpenEntry(App, Main)
                Assert.Equal(Cash, App.Text(Entry, Entry.txbCash))
            Next
            TypeIn(App, Entry, Entry.txbCash, "abc")
            App.Click(Entry, Entry.cbtContinue)
            Assert.Equal("Cash must be a numeric value.", App.Ok())
            TypeIn(App, Entry, Entry.txbCash, "100")
            TypeIn(App, Entry, Entry.txbEarlyInc, "soon")
            App.Click(Entry, Entry.cbtContinue)
            Assert.Equal("Income Received Early must be a numeric value.", App.Ok())
            TypeIn(App, Entry, Entry.txbEarlyInc, "")
            ' The wizard lists the one income source with an allotment (Salary), with an early and a late box.
            App.Click(Entry, Entry.cbtEIWizard)
            Dim Wizard As ReconEarlyIncWizard = App.Loaded(Of ReconEarlyIncWizard)()
            Dim Boxes As List(Of TextBox) = App.Ui(Wizard, Function() Wizard.pnlMain.Controls.OfType(Of TextBox).ToList)
            Assert.Equal(2, Boxes.Count)
            TypeIn(App, Wizard, Boxes(0), "x")
            App.Click(Wizard, Wizard.cbtSelect)
            Assert.Contains("non-numeric value in the Salary row", App.Ok())
            TypeIn(App, Wizard, Boxes(0), "150")
            TypeIn(App, Wizard, Boxes(1), "40")
            App.Click(Wizard, Wizard.cbtSelect)
            App.WaitGone(Of ReconEarlyIncWizard)()
            App.WaitUntil(Function() App.Text(Entry, Entry.txbEarlyInc) = "$110.00", "early less late income in the entry")
            App.Click(Entry, Entry.cbtContinue)
            Dim Recon As ReconMain = App.Loaded(Of ReconMain)()
            ' First reconciliation: Free = checking + cash - credit - budgeted - undistributed - to be budgeted - early.
            Dim TBB As Decimal = ExpectedTBB()
            Assert.True(App.Ui(Recon, Function() Recon.lblFirstRecon.Visible))
            Assert.Equal(Money(CheckingBal + 100 - CreditBal - Budgeted - Undistributed - TBB - 110) & "|$0.00|$0.00|" &
                         Money(FreeExpenses) & "|" & Money(Receipts - IncomeAllotted - TBB - 110), Figures(App, Recon))
        End Using
    End Sub

    <Fact>
    Public Sub WizardNonNumberIsReportedOnceAndCanBeCorrected()
        If AppDriver.InParent() Then Return
        Using App As AppDriver = OpenBudget()
            Dim Main As MainScreen = App.WaitForm(Of MainScreen)()
            Dim Entry As ReconEntry = OpenEntry(App, Main)
            App.Click(Entry, Entry.cbtEIWizard)
            Dim Wizard As ReconEarlyIncWizard = App.Loaded(Of ReconEarlyIncWizard)()
            Dim Boxes As List(Of TextBox) = App.Ui(Wizard, Function() Wizard.pnlMain.Controls.OfType(Of TextBox).ToList)
            TypeIn(App, Wizard, Boxes(0), "2000")
            TypeIn(App, Wizard, Boxes(1), "x1")
            App.MouseClick(Wizard, Boxes(0))
            Assert.Contains("non-numeric value in the Salary row", App.Ok())
            ' Once: the bad box has the focus for its correction, and no message follows.
            Threading.Thread.Sleep(500)
            App.Idle(Wizard)
            Assert.DoesNotContain(App.Forms, Function(f) f.GetType.Name = "MessageBoxForm")
            Assert.True(App.Ui(Wizard, Function() Boxes(1).Focused))
            App.Type(Wizard, Boxes(1), "40")
            App.MouseClick(Wizard, Boxes(0))
            App.WaitUntil(Function() App.Text(Wizard, Wizard.txbTotalEarly) = "$1,960.00", "the corrected total")
        End Using
    End Sub

    <Fact>
    Public Sub SavedReconciliationStartsTheNextAndHistoryCopiesIt()
        If AppDriver.InParent() Then Return
        Using App As AppDriver = OpenBudget()
            Dim Main As MainScreen = App.WaitForm(Of MainScreen)()
            Dim Recon As ReconMain = OpenRecon(App, Main, "100")
            Dim Free As String = App.Text(Recon, Recon.txbFree)
            SaveRecon(App, Recon)
            ' ShowPrompt was turned off when the first start showed BeginPrompt: it stays off.
            Assert.False(App.IsOpen(Of BeginPrompt)())
            Assert.Equal(CDec(Free), Db("SELECT FreeAssets FROM Reconciliations"))
            Assert.Equal(1004D, Db("SELECT LastTransID FROM Reconciliations"))
            ' The next reconciliation keeps the cash entered and compares with the saved one: nothing new.
            Dim Entry As ReconEntry = OpenEntry(App, Main)
            Assert.Equal("$100.00", App.Text(Entry, Entry.txbCash))
            App.Click(Entry, Entry.cbtContinue)
            Recon = App.Loaded(Of ReconMain)()
            Assert.Equal(Free & "|" & Free & "|$0.00|$0.00|$0.00", Figures(App, Recon))
            Assert.True(App.Ui(Recon, Function() Recon.lbl1.Visible AndAlso Not Recon.lblFirstRecon.Visible))
            ' History lists the saved reconciliation and copies it (header line, then one line per reconciliation).
            App.Click(Recon, Recon.cbtDtLastFree)
            Dim History As ReconHistory = App.Loaded(Of ReconHistory)()
            Assert.Equal(1, App.Ui(History, Function() CType(History.dgrRHistory.DataSource, DataTable).Rows.Count))
            App.Click(History, History.tsbCopy)
            App.Idle(History)
            Dim Copied As String = App.Ui(History, Function() Clipboard.GetText())
            Dim Lines() As String = Copied.Split(ControlChars.Cr)
            Assert.True(Lines.Length = 2, Copied)
            Assert.Contains("1004" & vbTab & "4,000.00" & vbTab & "100.00" & vbTab & "0.00" & vbTab & "300.00", Lines(1))
            Assert.Contains(vbTab & Format(CDec(Free), "n") & vbTab, Lines(1))
        End Using
    End Sub

    <Fact>
    Public Sub UnbudgetedExpenseDetailsListTheFreeExpenses()
        If AppDriver.InParent() Then Return
        Using App As AppDriver = OpenBudget()
            Dim Main As MainScreen = App.WaitForm(Of MainScreen)()
            SaveRecon(App, OpenRecon(App, Main))
            Dim Post As TransPost = TransactionTests.OpenPost(App, Main)
            App.Ui(Post, Sub()
                             Post.txbAmount.Text = "25"
                             Post.txbDescription.Text = "Parking fine"
                             Post.cmbCategory.SelectedIndex = Post.cmbCategory.Items.IndexOf("Free")
                         End Sub)
            App.Click(Post, Post.cbtSave)
            Assert.Contains("should not be budgeted", App.Answer("Yes"))
            TransactionTests.ClosePost(App, Post)
            Dim Recon As ReconMain = OpenRecon(App, Main)
            Assert.Equal("$25.00", App.Text(Recon, Recon.txbNewUnbudExp))
            App.Click(Recon, Recon.cbtDtUnbExp)
            Dim Details As ReconUnbExp = App.Loaded(Of ReconUnbExp)()
            Assert.Equal("$25.00", App.Text(Details, Details.lblNew))
            Assert.Equal({"1005|Parking fine|($25.00)|Main Checking", "TOTAL|($25.00)|"}, Rows(App, Details, Details.dgvLedger, "TrDesc", "TrExp", "TrAccount").Select(
                         Function(r, i) If(i = 0, App.Ui(Details, Function() CStr(Details.dgvLedger("TrID", 0).FormattedValue)) & "|", "") & r))
            ' A double-click on the expense opens it for change.
            App.DoubleClickCell(Details, Details.dgvLedger, App.Ui(Details, Function() Details.dgvLedger.Columns("TrDesc").Index), 0)
            Dim Change As TransChange = App.Loaded(Of TransChange)()
            Assert.Equal("Parking fine", App.Text(Change, Change.txbDescription))
        End Using
    End Sub

    <Fact>
    Public Sub FreeAssetsDetailsShowTheRowsBehindEachFigure()
        If AppDriver.InParent() Then Return
        Using App As AppDriver = OpenBudget()
            Dim Main As MainScreen = App.WaitForm(Of MainScreen)()
            ' A loan of 40 from checking: a receivable.
            Dim Post As TransPost = TransactionTests.OpenPost(App, Main)
            App.Ui(Post, Sub()
                             Post.txbAmount.Text = "40"
                             Post.txbDescription.Text = "Lent to Sam"
                             Post.cmbCategory.SelectedIndex = Post.cmbCategory.Items.IndexOf("Loan")
                         End Sub)
            App.Click(Post, Post.cbtSave)
            App.WaitUntil(Function() App.Text(Post, Post.txbDescription) = "", "the loan posted")
            TransactionTests.ClosePost(App, Post)
            Dim Recon As ReconMain = OpenRecon(App, Main, "100")
            Dim TBB As String = Money(ExpectedTBB())
            App.Click(Recon, Recon.cbtDtFreeAssets)
            Dim Calc As ReconFreeCalc = App.Loaded(Of ReconFreeCalc)()
            ' Its signs are drawn (but the last, lblSign10, which lies below xvfb-run's 640x480 screen).
            Drawn(App, Calc, Calc.lblSign1, Calc.lblSign2, Calc.lblSign3, Calc.lblSign4, Calc.lblSign5, Calc.Label4, Calc.Label1, Calc.Label2, Calc.Label3)
            Assert.Equal("$3,960.00|$100.00|$40.00|$300.00|$3,800.00|$450.00|$50.00|" & TBB & "|$0.00|" & App.Text(Recon, Recon.txbFree),
                         App.Ui(Calc, Function() String.Join("|", {Calc.txbChecking.Text, Calc.txbCash.Text, Calc.txbReceivables.Text, Calc.txbCredit.Text, Calc.txbCurrent.Text,
                                                                   Calc.txbBudgAvail.Text, Calc.txbBudgUndistr.Text, Calc.txbTBBudget.Text, Calc.txbEarlyInc.Text, Calc.txbFree.Text})))
            App.Click(Calc, Calc.cbtDtChecking)
            Dim Checking As ReconAccounts = Listing(App, "Checking Accounts")
            Assert.Equal({"Main Checking|$1,460.00", "Savings|$2,500.00", "Total|$3,960.00"}, Rows(App, Checking, Checking.dgvRActs, "ColName", "colBalance"))
            App.Click(Calc, Calc.cbtDtCred)
            Dim Credit As ReconAccounts = Listing(App, "Credit Accounts")
            Assert.Equal({"Visa|($300.00)", "Other Debt|$0.00", "Total|($300.00)"}, Rows(App, Credit, Credit.dgvRActs, "ColName", "colBalance"))
            App.Click(Calc, Calc.cbtDtRec)
            Dim Receivables As AccountLedger = App.Loaded(Of AccountLedger)()
            Assert.Equal({"1005|Lent to Sam|$40.00|($40.00)"}, Rows(App, Receivables, Receivables.dgvLedger, "colTrNum", "colDescription", "colSubtractions", "colBalance"))
            App.Click(Calc, Calc.cbtDtBudgAvl)
            Dim Categories As ReconCategories = App.Loaded(Of ReconCategories)()
            Assert.Equal({"Groceries|$150.00", "Rent|$300.00", "Fun|$0.00", "Total|$450.00"}, Rows(App, Categories, Categories.dgvRCats, "ColName", "colBalance"))
            App.Click(Calc, Calc.cbtDtBudgUndInc)
            Dim Undistributed As ReconUndistribInc = App.Loaded(Of ReconUndistribInc)()
            ' One row per allotment day, then the totals (its date is painted out).
            Assert.Equal({"$500.00|$450.00|$50.00", "$500.00|$450.00|$50.00"}, Rows(App, Undistributed, Undistributed.dgvBvDInc, "colBudgeted", "colDistributed", "colBalance"))
            Assert.Equal(Format(Today, "M/d/yyyy"), Rows(App, Undistributed, Undistributed.dgvBvDInc, "colDate")(0))
            ' Clicking a day lists that day's allotments.
            Dim Day As Drawing.Rectangle = App.Ui(Undistributed, Function() Undistributed.dgvBvDInc.GetCellDisplayRectangle(1, 0, False))
            App.MouseClick(Undistributed, Undistributed.dgvBvDInc, New Drawing.Point(Day.X + 8, Day.Y + Day.Height \ 2))
            Dim Allotments As TransLedger = App.Loaded(Of TransLedger)()
            Assert.Equal({"Expense -- Manual allotment|$150.00|Groceries", "Expense -- Manual allotment|$300.00|Rent", "Income -- Manual allotment|$500.00|Salary"},
                         Rows(App, Allotments, Allotments.dgvLedger, "TrDescr", "TrAmt", "TrCat"))
            App.Click(Calc, Calc.cbtDtTBBud)
            Dim ToBudget As ReconTBB = App.Loaded(Of ReconTBB)()
            Assert.Equal({"Salary|Monthly|" & TBB, "Gifts|Monthly|$0.00", "TOTAL||" & TBB}, Rows(App, ToBudget, ToBudget.dgvRTBB, "colIncome", "colPeriodicity", "colTBBudg"))
            ' A double-click on an income source opens it for change.
            App.DoubleClickCell(ToBudget, ToBudget.dgvRTBB, App.Ui(ToBudget, Function() ToBudget.dgvRTBB.Columns("colIncome").Index), 0)
            Dim Source As CategChange = App.Loaded(Of CategChange)()
            Assert.Equal("Salary", App.Text(Source, Source.txbCatName))
        End Using
    End Sub

    <Fact>
    Public Sub UnbudgetedIncomeDetailsListReceiptsAndAllotmentsAndOpenAReceipt()
        If AppDriver.InParent() Then Return
        Using App As AppDriver = OpenBudget()
            Dim Main As MainScreen = App.WaitForm(Of MainScreen)()
            SaveRecon(App, OpenRecon(App, Main))
            ' Two receipts after the saved reconciliation; 50 of the first is allotted to Gifts.
            Dim Post As TransPost = TransactionTests.OpenPost(App, Main)
            PostIncome(App, Post, "120", "Bonus", "50")
            PostIncome(App, Post, "80", "Refund", "")
            TransactionTests.ClosePost(App, Post)
            Dim Recon As ReconMain = OpenRecon(App, Main)
            Assert.Equal("$150.00", App.Text(Recon, Recon.txbNewUnbudInc))
            App.Click(Recon, Recon.cbtDtUnbInc)
            Dim Details As ReconUnbInc = App.Loaded(Of ReconUnbInc)()
            Assert.Equal("$150.00", App.Text(Details, Details.lblNew))
            Dim Listed As String() = Rows(App, Details, Details.dgvLedger, "TrID", "TrDesc", "TrAmt")
            Assert.Equal({"1005|Bonus|$120.00", "1006|Refund|$80.00", "|Allocation of receipt #1005: Gifts|($50.00)", "|TOTAL|$150.00"}, Listed.Take(4))
            Assert.Equal("|New Unbudgeted Income|$150.00", Listed.Last)
            ' Double-clicking a receipt opens it for change.
            App.DoubleClickCell(Details, Details.dgvLedger, 2, 1)
            Dim Change As TransChange = App.Loaded(Of TransChange)()
            Assert.Equal("Refund", App.Text(Change, Change.txbDescription))
            App.Click(Change, Change.cbtClose)
            App.WaitGone(Of TransChange)()
            ' Show all: every receipt and allotment, less what earlier reconciliations counted; the same total.
            App.Click(Details, Details.cbtShowAll)
            App.Idle(Details)
            Listed = Rows(App, Details, Details.dgvLedger, "TrID", "TrDesc", "TrAmt")
            Assert.Contains("|Budget Allocation (manual): Salary|($500.00)", Listed)
            Assert.Equal("|New Unbudgeted Income|$150.00", Listed.Last)
        End Using
    End Sub

    <Fact>
    Public Sub StepsAndAdjustLeadToWhatEachOffers()
        If AppDriver.InParent() Then Return
        Using App As AppDriver = OpenBudget()
            Dim Main As MainScreen = App.WaitForm(Of MainScreen)()
            ' First reconciliation: only Adjust, which leads to income allotments in the Budget Manager.
            Dim Recon As ReconMain = OpenRecon(App, Main, "100")
            Dim Action As ReconAction = Choose(App, Recon, Recon.cbtAdjust)
            Assert.Equal("Adjusting Free Assets", App.Text(Action, Action))
            PressInDialog(App, Action, Action.cbtOption1, Main)
            Dim Manager As BudgetManager = App.Loaded(Of BudgetManager)()
            Assert.True(App.Ui(Manager, Function() Manager.ShowAllAdj AndAlso Not Manager.ShowExpAdj))
            App.Ui(Manager, Sub() Manager.Close())
            SaveRecon(App, Recon)
            ' Without the 100 of cash the next one misses 100 of expenses.
            Recon = OpenRecon(App, Main, "0")
            Assert.Equal("$100.00", App.Text(Recon, Recon.txbMissed))
            ' The step numbers, and the signs between the figures, are drawn.
            Drawn(App, Recon, Recon.lbl1, Recon.lbl2, Recon.lbl3, Recon.lbl4, Recon.lblSign10, Recon.lblSign12, Recon.lblSign13, Recon.lblSign14)
            Action = Choose(App, Recon, Recon.lbl1)
            Assert.Contains("additional cash expenses totalling $100.00", App.Text(Action, Action.rtbInstructions))
            PressInDialog(App, Action, Action.cbtOption2, Main)
            TransactionTests.ClosePost(App, App.Loaded(Of TransPost)())
            Action = Choose(App, Recon, Recon.lbl1)
            PressInDialog(App, Action, Action.cbtOption3, Main)
            App.WaitForm(Of TransSearch)()
            Action = Choose(App, Recon, Recon.lbl1)
            PressInDialog(App, Action, Action.cbtOption1, Main)
            Manager = App.Loaded(Of BudgetManager)()
            Assert.True(App.Ui(Manager, Function() Manager.tabMain.SelectedTab Is Manager.tabExpense AndAlso Manager.ShowExpAdj AndAlso Not Manager.ShowAllAdj))
            ' Step 3 reuses the open Budget Manager, on income allotments.
            Action = Choose(App, Recon, Recon.lbl3)
            Assert.Equal("Adjusting Unbudgeted Income", App.Text(Action, Action))
            PressInDialog(App, Action, Action.cbtOption1, Main)
            App.WaitUntil(Function() App.Ui(Manager, Function() Manager.tabMain.SelectedTab Is Manager.tabIncome), "income allotments")
            Assert.Single(App.Forms.OfType(Of BudgetManager))
            ' Step 2 offers the unbudgeted expenses, step 4 the Free category's ledger.
            Action = Choose(App, Recon, Recon.lbl2)
            PressInDialog(App, Action, Action.cbtOption1, Main)
            App.WaitForm(Of ReconUnbExp)()
            Action = Choose(App, Recon, Recon.lbl4)
            PressInDialog(App, Action, Action.cbtOption2, Main)
            Dim Ledger As CategoryLedger = App.Loaded(Of CategoryLedger)()
            Assert.Contains("Free", App.Text(Ledger, Ledger.lblTitle))
            Assert.Equal({"1003|Initial Balance - Credit|($300.00)|Visa"}, Rows(App, Ledger, Ledger.dgvLedger, "TrID", "TrDesc", "TrExp", "TrAccount"))
        End Using
    End Sub

    <Fact>
    Public Sub RefreshInstructionsAndHelpPanelWork()
        If AppDriver.InParent() Then Return
        Using App As AppDriver = OpenBudget()
            Dim Main As MainScreen = App.WaitForm(Of MainScreen)()
            SaveRecon(App, OpenRecon(App, Main))
            Dim Recon As ReconMain = OpenRecon(App, Main)
            App.Click(Recon, Recon.cbtRefresh)
            Assert.Equal("Screen refreshed", App.Ok())
            App.Click(Recon, Recon.cbtInstructions)
            Assert.StartsWith("Instructions:", App.Text(Recon, Recon.rtbInfo))
            ' Hidden and shown again, the help pane and the form have their widths back.
            Dim Widths As Func(Of String) = Function() App.Ui(Recon, Function() Recon.Width & " " & Recon.splMain.Panel1.Width & " " & Recon.splMain.Panel2.Width)
            Dim Before As String = Widths()
            App.MouseClick(Recon, Recon.cbtHideHelp)
            Assert.True(App.Ui(Recon, Function() Recon.splMain.Panel1Collapsed AndAlso Recon.cbtShowHelp.Visible))
            App.MouseClick(Recon, Recon.cbtShowHelp)
            Assert.False(App.Ui(Recon, Function() Recon.splMain.Panel1Collapsed OrElse Recon.cbtShowHelp.Visible))
            Assert.Equal(Before, Widths())
            VersionTests.ClickShown(App, Recon, Recon.cbtUsrManual, New Drawing.Size(26, 26))
            App.WaitForm(Of HelpView)()
        End Using
    End Sub

    <Fact>
    Public Sub FirstSetUpOffersTheFirstReconciliationAndBeginPromptOnce()
        If AppDriver.InParent() Then Return
        AppDriver.FreshInstall()
        QuietXErrors()
        Using App As New AppDriver
            Dim Info As GetUserInfo = App.WaitForm(Of GetUserInfo)()
            App.Type(Info, Info.txbName, Budget.Owner)
            App.Click(Info, Info.cbtContinue)
            Dim Welcome As Intro = App.WaitForm(Of Intro)()
            App.Click(Welcome, Welcome.cbtContinue)
            Budget.Wizard(App, Budget.Name)
            Assert.Contains("reconcile", App.Answer("Yes"))
            ' The set-up's entry asks only for early income; the cash set up is taken as it is.
            Dim Entry As ReconEntry = App.Loaded(Of ReconEntry)()
            Assert.False(App.Ui(Entry, Function() Entry.txbCash.Visible))
            App.Click(Entry, Entry.cbtContinue)
            Dim Recon As ReconMain = App.Loaded(Of ReconMain)()
            Assert.True(App.Ui(Recon, Function() Recon.lblFirstRecon.Visible))
            SaveRecon(App, Recon)
            Dim Main As MainScreen = App.WaitForm(Of MainScreen)()
            Dim Prompt As BeginPrompt = App.WaitForm(Of BeginPrompt)()
            Assert.Same(Main, App.Ui(Prompt, Function() Prompt.MdiParent))
            App.Click(Prompt, Prompt.cmbClose)
            App.WaitGone(Of BeginPrompt)()
            ' Shown once: closing the next reconciliation does not bring it back.
            Recon = OpenRecon(App, Main)
            App.Ui(Recon, Sub() Recon.Close())
            App.WaitGone(Of ReconMain)()
            Assert.False(App.IsOpen(Of BeginPrompt)())
        End Using
    End Sub

#End Region

#Region "Helpers"

    ''' <summary>Opens the kept budget, with X errors quieted (QuietXErrors).</summary>
    Friend Shared Function OpenBudget() As AppDriver
        QuietXErrors()
        Return Budget.Open()
    End Function

    ''' <summary>Tools > Reconciliation: the entry of cash and early income.</summary>
    Friend Shared Function OpenEntry(ByVal App As AppDriver, ByVal Main As MainScreen) As ReconEntry
        App.Click(Main, Main.mnuRecon)
        Return App.Loaded(Of ReconEntry)()
    End Function

    ''' <summary>Tools > Reconciliation; Cash, when given, is typed as cash on hand; Continue.</summary>
    Friend Shared Function OpenRecon(ByVal App As AppDriver, ByVal Main As MainScreen, Optional ByVal Cash As String = Nothing) As ReconMain
        Dim Entry As ReconEntry = OpenEntry(App, Main)
        If Cash IsNot Nothing Then App.Type(Entry, Entry.txbCash, Cash)
        App.Click(Entry, Entry.cbtContinue)
        Return App.Loaded(Of ReconMain)()
    End Function

    ''' <summary>Save; the main window has the focus when the message closes, as a window manager gives it back.</summary>
    Private Shared Sub SaveRecon(ByVal App As AppDriver, ByVal Recon As ReconMain)
        App.Click(Recon, Recon.cbtSave)
        App.WaitMessage()
        App.Activate(Recon)
        Assert.Equal("Reconciliation Saved", App.Ok())
        App.WaitGone(Of ReconMain)()
    End Sub

    ''' <summary>
    ''' Types into a box as the user does, after putting the focus in it: the entry forms check a box when the focus
    ''' leaves it, and put it back into a box they refuse.
    ''' </summary>
    Private Shared Sub TypeIn(ByVal App As AppDriver, ByVal Form As Form, ByVal Box As TextBox, ByVal Text As String)
        App.Ui(Form, Sub() Box.Focus())
        ' The box left posts its check of all rows; it runs before the text is typed, as when a user types.
        App.Idle(Form)
        App.Type(Form, Box, Text)
    End Sub

    ''' <summary>The accounts listing with that title, once its grid is bound.</summary>
    Private Shared Function Listing(ByVal App As AppDriver, ByVal Title As String) As ReconAccounts
        Return App.Loaded(Of ReconAccounts)(Function(f) f.Text = Title)
    End Function

    ''' <summary>Free Assets, Last Free, Missed, New Unbudgeted Expenses and Income as ReconMain shows them.</summary>
    Private Shared Function Figures(ByVal App As AppDriver, ByVal Recon As ReconMain) As String
        Return App.Ui(Recon, Function() String.Join("|", {Recon.txbFree.Text, Recon.txbLastFree.Text, Recon.txbMissed.Text, Recon.txbNewUnbudExp.Text, Recon.txbNewUnbudInc.Text}))
    End Function

    ''' <summary>Waits until the screen shows each label's text colour within the label, as the X server shows the window.</summary>
    Private Shared Sub Drawn(ByVal App As AppDriver, ByVal Form As Form, ByVal ParamArray Labels() As Label)
        App.Activate(Form)
        For Each Item As Label In Labels
            App.WaitUntil(Function()
                              Dim Box As Drawing.Rectangle = App.Ui(Form, Function() Item.RectangleToScreen(Item.ClientRectangle))
                              Using Shot As New Drawing.Bitmap(Box.Width, Box.Height)
                                  Using Screen As Drawing.Graphics = Drawing.Graphics.FromImage(Shot)
                                      Screen.CopyFromScreen(Box.Location, Drawing.Point.Empty, Box.Size)
                                  End Using
                                  Return Enumerable.Range(0, Box.Width * Box.Height).Any(Function(i) Shot.GetPixel(i Mod Box.Width, i \ Box.Width).ToArgb = Item.ForeColor.ToArgb)
                              End Using
                          End Function, Item.Name & " drawn")
        Next
    End Sub

    ''' <summary>Clicks a step number or Adjust and returns the ReconAction it opens.</summary>
    Private Shared Function Choose(ByVal App As AppDriver, ByVal Recon As ReconMain, ByVal Item As Control) As ReconAction
        App.MouseClick(Recon, Item)
        Return App.Loaded(Of ReconAction)()
    End Function

    ''' <summary>
    ''' Salary's part still to come this equalized month (2,000 Monthly), counted from the coming Sunday as the
    ''' reconciliation does: months of 365.25 / 12 days.
    ''' </summary>
    Private Shared Function ExpectedTBB() As Decimal
        Dim Sunday As Date = Today.AddDays(7 - Weekday(Today, FirstDayOfWeek.Monday))
        Dim MonthLength As Double = 365.25 / 12
        Dim DaysLeft As Double = Math.Max(Math.Min(Math.Ceiling(Sunday.DayOfYear / MonthLength), 12) * MonthLength - Sunday.DayOfYear, 0)
        Return Math.Round(CDec(2000 * DaysLeft / MonthLength), 2)
    End Function

    Private Shared Function Money(ByVal Amount As Decimal) As String
        Return Format(Amount, "c")
    End Function

    ''' <summary>Posts an income receipt to the preferred account; Allotted (to Gifts) may be empty.</summary>
    Private Shared Sub PostIncome(ByVal App As AppDriver, ByVal Post As TransPost, ByVal Amount As String, ByVal Description As String, ByVal Allotted As String)
        App.Ui(Post, Sub()
                         Post.rbtIncome.Checked = True
                         Post.txbAmount.Text = Amount
                         Post.txbDescription.Text = Description
                         Post.cmbIncomeCat.SelectedItem = "Gifts"
                         Post.txbAllocated.Text = Allotted
                     End Sub)
        App.Click(Post, Post.cbtSave)
        App.WaitUntil(Function() App.Text(Post, Post.txbDescription) = "", "the receipt posted")
    End Sub

    ''' <summary>The grid's rows as the user sees them: the named columns' formatted values joined by "|".</summary>
    Friend Shared Function Rows(ByVal App As AppDriver, ByVal Form As Form, ByVal Grid As DataGridView, ByVal ParamArray Columns() As String) As String()
        App.WaitUntil(Function() App.Ui(Form, Function() Grid.Rows.Count > 0), Grid.Name & " filled")
        Return App.Ui(Form, Function() Grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) String.Join("|", Columns.Select(Function(c) CStr(r.Cells(c).FormattedValue)))).ToArray)
    End Function

    ''' <summary>One value from the budget file.</summary>
    Private Shared Function Db(ByVal Sql As String) As Decimal
        Using Conn As New SqliteConnection("Data Source=" & Budget.FilePath)
            Conn.Open()
            Using Cmd As New SqliteCommand(Sql, Conn)
                Return CDec(Cmd.ExecuteScalar)
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Clicks a button of a modal dialog with the main window focused, as a window manager focuses it again when
    ''' the dialog closes (Xvfb has none); the code that follows the dialog uses Form.ActiveForm.
    ''' </summary>
    Friend Shared Sub PressInDialog(ByVal App As AppDriver, ByVal Dialog As Form, ByVal Item As Button, ByVal Main As MainScreen)
        App.Activate(Main)
        App.Post(Dialog, Sub() Item.PerformClick())
    End Sub

    Private Delegate Function XErrorHandler(ByVal Display As IntPtr, ByVal ErrorEvent As IntPtr) As Integer
    <DllImport("libX11.so.6")> Private Shared Function XSetErrorHandler(ByVal Handler As XErrorHandler) As IntPtr
    End Function
    Private Shared ReadOnly IgnoreXError As XErrorHandler = Function(Display, ErrorEvent) 0

    ''' <summary>
    ''' Mono answers an X error (such as the BadMatch its own window restacking draws when TransPost switches from
    ''' income back to expense) by formatting Environment.StackTrace; under mono --debug that throws for the
    ''' program's generated My.MyApplication.Main frame, which has no source file, and the exception unwinds
    ''' through Xlib and leaves it hung or crashed. X errors are ignored instead, as Mono does after logging them.
    ''' Mono sets its handler when its X driver starts, so the driver is started first, before the program.
    ''' </summary>
    Friend Shared Sub QuietXErrors()
        Runtime.CompilerServices.RuntimeHelpers.RunClassConstructor(GetType(Control).Assembly.GetType("System.Windows.Forms.XplatUI", True).TypeHandle)
        XSetErrorHandler(IgnoreXError)
    End Sub

#End Region

End Class
