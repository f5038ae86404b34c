Imports Mono.Data.Sqlite
Imports TelleVia

''' <summary>Transactions: post, change, search and print the ledger, on the budget made by the program itself.</summary>
Public Class TransactionTests

    Friend Const ActSum As String = "SELECT SUM(a.Amount) FROM Trans_Account a JOIN Transactions t ON a.Trans_ID = t.Trans_ID JOIN Accounts c ON a.Act_ID = c.Act_ID WHERE t.IsDeleted = 0 AND c.Name = @p0"
    Friend Const CatSum As String = "SELECT SUM(a.Amount) FROM Trans_Category a JOIN Transactions t ON a.Trans_ID = t.Trans_ID JOIN Categories c ON a.CatInc_ID = c.CatInc_ID WHERE t.IsDeleted = 0 AND c.Name = @p0"
    Friend Const AllotSum As String = "SELECT SUM(a.Amount) FROM Allotments a JOIN Categories c ON a.CatInc_ID = c.CatInc_ID WHERE c.Name = @p0"

#Region "Shared steps"

    ''' <summary>One value from the budget file (a sum is 0 when there is no row).</summary>
    Friend Shared Function Db(ByVal Sql As String, ByVal ParamArray Values() As Object) As Decimal
        ' A new connection per call means each check reads what the program has written to the
        ' budget file by then.
        Using Conn As New SqliteConnection("Data Source=" & Budget.FilePath)
            Conn.Open()
            Using Cmd As New SqliteCommand(Sql, Conn)
                For i As Integer = 0 To Values.Length - 1
                    ' Parameters are named @p0, @p1 and so on by their position in Values, which
                    ' is how every query here names them.
                    Cmd.Parameters.AddWithValue("@p" & i, Values(i))
                Next
                Dim Value As Object = Cmd.ExecuteScalar
                ' SUM over no rows comes back as DBNull and is returned as 0; COUNT and SUM
                ' results both go through CDec.
                Return If(Value Is Nothing OrElse IsDBNull(Value), 0D, CDec(Value))
            End Using
        End Using
    End Function

    ''' <summary>The main window's checking, credit and budget totals.</summary>
    Friend Shared Function Totals(ByVal App As AppDriver, ByVal Main As MainScreen) As String
        ' The three labels joined by single spaces, e.g. "$3,974.50 $300.00 $424.50", which the
        ' tests compare whole.
        Return App.Text(Main, Main.lblCheckBal) & " " & App.Text(Main, Main.lblCredBal) & " " & App.Text(Main, Main.lblBudgBal)
    End Function

    ''' <summary>Selects the first item of a combo box that starts with the text (account items carry a padded suffix).</summary>
    Friend Shared Sub Pick(ByVal App As AppDriver, ByVal Form As Form, ByVal Box As ComboBox, ByVal Item As String)
        ' First throws when no item starts with the text, so a misspelt name fails the test
        ' instead of leaving the old selection; matching by prefix lets a plain name such as
        ' "Visa" pick its padded item.
        App.Ui(Form, Sub() Box.SelectedIndex = Enumerable.Range(0, Box.Items.Count).First(Function(i) CStr(Box.Items(i)).StartsWith(Item)))
    End Sub

    ''' <summary>Types into a box and leaves it, as Tab does.</summary>
    Friend Shared Sub Fill(ByVal App As AppDriver, ByVal Form As Form, ByVal Box As Control, ByVal Text As String)
        App.Type(Form, Box, Text)
        ' Leaving the box lets the form react as on Tab; for example, after Amount is filled this
        ' way, Allocated shows $1,000.00 in the income test, while plain Type is used where only
        ' the text matters.
        App.Blur(Form, Box)
    End Sub

    ''' <summary>Opens Transactions > Post; answers OK to the hint that contains Hint, when given.</summary>
    Friend Shared Function OpenPost(ByVal App As AppDriver, ByVal Main As MainScreen, Optional ByVal Hint As String = "") As TransPost
        App.Click(Main, Main.mnuPostTran)
        Dim Post As TransPost = App.Loaded(Of TransPost)()
        App.Activate(Post)
        ' The form is activated before the optional hint is answered; an empty Hint means no
        ' message box is expected or answered.
        If Hint <> "" Then Assert.Contains(Hint, App.Ok())
        Return Post
    End Function

    ''' <summary>Fills account, category (when given), amount and description, and saves; the form clears itself.</summary>
    Private Shared Sub Save(ByVal App As AppDriver, ByVal Post As TransPost, ByVal Account As String, ByVal Category As String, ByVal Amount As String, ByVal Description As String)
        Pick(App, Post, Post.cmbAccount, Account)
        If Category <> "" Then Pick(App, Post, Post.cmbCategory, Category)
        Fill(App, Post, Post.txbAmount, Amount)
        App.Type(Post, Post.txbDescription, Description)
        App.Click(Post, Post.cbtSave)
        ' The description box emptying is taken as the sign that Save ran and reset the form, so
        ' database checks made afterwards see the new rows.
        App.WaitUntil(Function() App.Text(Post, Post.txbDescription) = "", "the form cleared after Save")
    End Sub

    Friend Shared Sub ClosePost(ByVal App As AppDriver, ByVal Post As TransPost)
        App.Click(Post, Post.cbtClose)
        App.WaitGone(Of TransPost)()
    End Sub

#End Region

#Region "Post"

    <Fact>
    Public Sub PostExpenseChangesAccountCategoryAndTotals()
        If AppDriver.InParent() Then Return
        Using App As AppDriver = Budget.Open()
            Dim Main As MainScreen = App.WaitForm(Of MainScreen)()
            Dim Post As TransPost = OpenPost(App, Main)
            ' From the starting totals that the delete test shows, $4,000.00 checking, $300.00
            ' credit and $450.00 budget, an expense of 25.50 gives 3,974.50 checking and 424.50
            ' budget, with credit unchanged.
            Save(App, Post, "Main Checking", "Groceries", "25.50", "Market")
            Assert.Equal(Budget.Checking1 - 25.5D, Db(ActSum, "Main Checking"))
            Assert.Equal(25.5D, Db(CatSum, "Groceries"))
            ClosePost(App, Post)
            Assert.Equal("$3,974.50 $300.00 $424.50", Totals(App, Main))
        End Using
    End Sub

    <Fact>
    Public Sub PostIncomeTransferAndSplitExpense()
        If AppDriver.InParent() Then Return
        Using App As AppDriver = Budget.Open()
            Dim Main As MainScreen = App.WaitForm(Of MainScreen)()
            Dim Post As TransPost = OpenPost(App, Main)
            ' Income of 1000 with 400 allocated to Gifts.
            App.Ui(Post, Sub() Post.rbtIncome.PerformClick())
            Pick(App, Post, Post.cmbIncomeCat, "Gifts")
            Pick(App, Post, Post.cmbAccount, "Main Checking")
            Fill(App, Post, Post.txbAmount, "1000")
            Assert.Equal("$1,000.00", App.Text(Post, Post.txbAllocated))
            Fill(App, Post, Post.txbAllocated, "400")
            Save(App, Post, "Main Checking", "", "1000", "Bonus")
            Assert.Equal(Budget.Checking1 + 1000D, Db(ActSum, "Main Checking"))
            Assert.Equal(400D, Db(AllotSum, "Gifts"))
            ' Transfer of 100 from checking to the credit card.
            App.Ui(Post, Sub() Post.rbtTransfer.PerformClick())
            ' The target account is chosen before Save, which only sets the source account and
            ' amount, so 100 leaves Main Checking and raises Visa's stored balance from its
            ' negative starting value.
            Pick(App, Post, Post.cmbTrgtAcct, "Visa")
            Save(App, Post, "Main Checking", "", "100", "Card payment")
            Assert.Equal(Budget.Checking1 + 900D, Db(ActSum, "Main Checking"))
            Assert.Equal(-Budget.Credit + 100D, Db(ActSum, "Visa"))
            ' Expense of 90 split: Groceries 30 (the remainder), Rent 40, Fun 20, typed into the amount boxes that Multiple shows.
            Pick(App, Post, Post.cmbCategory, "Groceries")
            App.MouseClick(Post, Post.chbSubdivide)
            Pick(App, Post, Post.cmbSubCategory2, "Rent")
            Pick(App, Post, Post.cmbSubCategory3, "Fun")
            Fill(App, Post, Post.txbAmount, "90")
            App.KeyIn(Post, Post.txbSubAmount2, "40")
            App.KeyIn(Post, Post.txbSubAmount3, "20")
            Assert.Equal("$30.00", App.Text(Post, Post.txbSubAmount1))
            Save(App, Post, "Main Checking", "", "90", "Shopping")
            Assert.Equal({30D, 40D, 20D}, {"Groceries", "Rent", "Fun"}.Select(Function(c) Db(CatSum, c)))
            ClosePost(App, Post)
            ' Checking is 4,000 + 1,000 − 100 − 90 = 4,810, credit is 300 − 100 = 200, and budget
            ' is 450 − 90 = 360, so the 400 allocated to Gifts does not change the budget total
            ' shown.
            Assert.Equal("$4,810.00 $200.00 $360.00", Totals(App, Main))
        End Using
    End Sub

    <Fact>
    Public Sub PostLoanAndDebtPayment()
        If AppDriver.InParent() Then Return
        Using App As AppDriver = Budget.Open()
            Dim Main As MainScreen = App.WaitForm(Of MainScreen)()
            Dim Post As TransPost = OpenPost(App, Main)
            ' A Loan expense from Main Checking shows as −50 on Receivables and as 50 on the Loan
            ' category.
            Save(App, Post, "Main Checking", "Loan", "50", "Lent to Sam")
            Assert.Equal(-50D, Db(ActSum, "Receivables"))
            Assert.Equal(50D, Db(CatSum, "Loan"))
            ' The debt payment asks which debt it pays (Other Debt offered first).
            Pick(App, Post, Post.cmbAccount, "Main Checking")
            Pick(App, Post, Post.cmbCategory, "Debt Payment")
            Fill(App, Post, Post.txbAmount, "75")
            App.Type(Post, Post.txbDescription, "Card")
            ' Save is clicked directly instead of through the Save helper, because it opens
            ' DebtPaymentAccount, and the form clears only after that window's OK.
            App.Click(Post, Post.cbtSave)
            Dim Debt As DebtPaymentAccount = App.Loaded(Of DebtPaymentAccount)()
            Assert.StartsWith("Other Debt", App.Text(Debt, Debt.cmbTargAccount))
            Pick(App, Debt, Debt.cmbTargAccount, "Visa")
            App.Click(Debt, Debt.cmbOK)
            App.WaitUntil(Function() App.Text(Post, Post.txbDescription) = "", "the form cleared after Save")
            Assert.Equal(-Budget.Credit + 75D, Db(ActSum, "Visa"))
            Assert.Equal(Budget.Checking1 - 125D, Db(ActSum, "Main Checking"))
            ClosePost(App, Post)
            ' Checking is 4,000 − 50 − 75 = 3,875, credit is 300 − 75 = 225, and budget stays 450:
            ' neither the loan nor the debt payment lowers it.
            Assert.Equal("$3,875.00 $225.00 $450.00", Totals(App, Main))
        End Using
    End Sub

    <Fact>
    Public Sub PostRefusesBadEntriesAndWarnsOnNegativeAmounts()
        If AppDriver.InParent() Then Return
        Using App As AppDriver = Budget.Open()
            Dim Main As MainScreen = App.WaitForm(Of MainScreen)()
            Dim Post As TransPost = OpenPost(App, Main)
            ' A "[" typed where a completion was taken back is kept as typed.
            App.MouseClick(Post, Post.txbDescription)
            For Each K As String In {"i", "n", "BackSpace", "BackSpace", "bracketleft"}
                App.Key(Post, K)
            Next
            Assert.Equal("I[", App.Text(Post, Post.txbDescription))
            App.Type(Post, Post.txbAmount, "abc")
            App.Type(Post, Post.txbDescription, "Market")
            App.Click(Post, Post.cbtSave)
            Assert.Equal("Amount must be a numeric value.", App.Ok())
            App.Type(Post, Post.txbAmount, "12")
            App.Type(Post, Post.txbDescription, "")
            App.Click(Post, Post.cbtSave)
            Assert.Equal("Enter a description.", App.Ok())
            ' A Groceries sum of 0 after both refusals shows that neither refused Save wrote a
            ' row.
            Assert.Equal(0D, Db(CatSum, "Groceries"))
            ' A negative expense (a refund) asks first; "don't warn again" is kept in the settings.
            Pick(App, Post, Post.cmbCategory, "Groceries")
            App.Type(Post, Post.txbAmount, "-10")
            App.Type(Post, Post.txbDescription, "Refund")
            App.Click(Post, Post.cbtSave)
            Dim Warn As CheckNegExp = App.Loaded(Of CheckNegExp)()
            Assert.Equal("For expenses, this would be a refund.", App.Text(Warn, Warn.lblClarification))
            App.Ui(Warn, Sub() Warn.chbDontShow.Checked = True)
            App.Click(Warn, Warn.cbtYes)
            App.WaitUntil(Function() App.Text(Post, Post.txbDescription) = "", "the refund saved")
            Assert.Equal(-10D, Db(CatSum, "Groceries"))
            ' The choice is read from pblUsrConfigFile under pblVersionName, not from the machine
            ' settings file the start-up tests use.
            Assert.Equal("No", App.Ui(Post, Function() PublicRoutines.ReadSettingsFile("WarnNegExpense", PublicVariables.pblVersionName, 3, PublicVariables.pblUsrConfigFile)))
            ' With the warning turned off, a second refund saves without CheckNegExp, bringing
            ' Groceries to −10 − 5 = −15.
            Save(App, Post, "Main Checking", "Groceries", "-5", "Refund")
            Assert.False(App.IsOpen(Of CheckNegExp))
            Assert.Equal(-15D, Db(CatSum, "Groceries"))
        End Using
    End Sub

    <Fact>
    Public Sub PostHintsShowOnFirstAndFourthOpening()
        If AppDriver.InParent() Then Return
        Using App As AppDriver = Budget.Open()
            Dim Main As MainScreen = App.WaitForm(Of MainScreen)()
            ' As in a budget never posted to: the kept one counts four openings (Budget.MakeSnapshot).
            App.Ui(Main, Sub() PublicRoutines.UpdateSettingsFile("PostCount", Budget.Name, "", SettingsTypeConstant.POSTCOUNTER, True, PublicVariables.pblUsrConfigFile))
            ' Six openings, with a hint expected only on the first and fourth; for the others
            ' OpenPost answers nothing, and after Idle no message box may be open.
            For Each Hint As String In {"Welcome", "", "", "Transfers", "", ""}
                Dim Post As TransPost = OpenPost(App, Main, Hint)
                App.Idle(Post)
                ' Joining the titles of any message boxes still open yields text only when one is
                ' open, and that text names them in the failure.
                Assert.Equal("", String.Join(",", App.Forms.Where(Function(f) f.GetType.Name = "MessageBoxForm").Select(Function(f) f.Text)))
                ClosePost(App, Post)
            Next
        End Using
    End Sub

#End Region

#Region "Change"

    ''' <summary>
    ''' The highest Trans_ID is taken as the ID of the posting just saved.
    ''' </summary>
    Private Const LastID As String = "SELECT MAX(Trans_ID) FROM Transactions"

    ''' <summary>Transactions > Change: enters the ID and returns the change form it opens.</summary>
    Private Shared Function OpenChange(ByVal App As AppDriver, ByVal Main As MainScreen, ByVal ID As Decimal) As TransChange
        App.Click(Main, Main.mnuChangeTran)
        Dim Entry As ChangeTransIDEntry = App.Loaded(Of ChangeTransIDEntry)()
        App.Type(Entry, Entry.txbTransID, ID.ToString)
        App.Click(Entry, Entry.cbtOK)
        Return App.Loaded(Of TransChange)()
    End Function

    <Fact>
    Public Sub ChangeTransactionSavesEveryField()
        If AppDriver.InParent() Then Return
        Using App As AppDriver = Budget.Open()
            Dim Main As MainScreen = App.WaitForm(Of MainScreen)()
            Dim Post As TransPost = OpenPost(App, Main)
            Save(App, Post, "Main Checking", "Groceries", "40", "Market")
            ClosePost(App, Post)
            Dim ID As Decimal = Db(LastID)
            App.Click(Main, Main.mnuChangeTran)
            Dim Entry As ChangeTransIDEntry = App.Loaded(Of ChangeTransIDEntry)()
            ' "99999999999" is all digits yet above Integer.MaxValue, 2,147,483,647, and it draws
            ' the same message as letters do.
            For Each Bad As String In {"abc", "99999999999"}
                App.Type(Entry, Entry.txbTransID, Bad)
                App.Click(Entry, Entry.cbtOK)
                Assert.Equal("You must enter a numeric transaction ID", App.Ok())
            Next
            App.Type(Entry, Entry.txbTransID, ID.ToString)
            App.Click(Entry, Entry.cbtOK)
            Dim Change As TransChange = App.Loaded(Of TransChange)()
            Assert.Equal("$40.00", App.Text(Change, Change.txbAmount))
            App.Type(Change, Change.txbDescription, "")
            App.MouseClick(Change, Change.txbDescription)
            ' Same keystrokes as in the Post test, giving "M[" here.
            For Each K As String In {"m", "a", "BackSpace", "BackSpace", "bracketleft"}
                App.Key(Change, K)
            Next
            Assert.Equal("M[", App.Text(Change, Change.txbDescription))
            App.Type(Change, Change.txbDescription, "Market")
            Fill(App, Change, Change.txbAmount, "60")
            ' The date is typed as month/day/year and found in the file as "yyyy-MM-dd HH:mm:ss";
            ' Today has no time, so the query expects 00:00:00.
            Fill(App, Change, Change.txbDocDate, Today.AddDays(-3).ToString("M/d/yyyy"))
            Pick(App, Change, Change.cmbAccount, "Savings")
            Pick(App, Change, Change.cmbCategory, "Rent")
            App.Type(Change, Change.txbTracking, "77")
            App.Click(Change, Change.cbtSave)
            App.WaitGone(Of TransChange)()
            ' The row must carry the new account, tracking number and category, and the old ones
            ' must be emptied: Groceries back to 0 and Main Checking back to its start. The totals
            ' 4,000 − 60 = 3,940 and 450 − 60 = 390 show that Savings counts toward the first
            ' total.
            Assert.Equal(-60D, Db("SELECT SUM(a.Amount) FROM Trans_Account a JOIN Accounts c ON a.Act_ID = c.Act_ID WHERE c.Name = 'Savings' AND a.CheckNum = '77' AND a.Trans_ID = @p0", ID))
            Assert.Equal(60D, Db("SELECT SUM(a.Amount) FROM Trans_Category a JOIN Categories c ON a.CatInc_ID = c.CatInc_ID WHERE c.Name = 'Rent' AND a.Trans_ID = @p0", ID))
            Assert.Equal(1D, Db("SELECT COUNT(*) FROM Transactions WHERE Trans_ID = @p0 AND TrDate = @p1", ID, Today.AddDays(-3).ToString("yyyy-MM-dd HH:mm:ss")))
            Assert.Equal(0D, Db(CatSum, "Groceries"))
            Assert.Equal(Budget.Checking1, Db(ActSum, "Main Checking"))
            Assert.Equal("$3,940.00 $300.00 $390.00", Totals(App, Main))
        End Using
    End Sub

    <Fact>
    Public Sub DeleteAndUndeleteTakeOutAndPutBackAtOnce()
        If AppDriver.InParent() Then Return
        Using App As AppDriver = Budget.Open()
            Dim Main As MainScreen = App.WaitForm(Of MainScreen)()
            Dim Post As TransPost = OpenPost(App, Main)
            App.Ui(Post, Sub() Post.rbtIncome.PerformClick())
            Pick(App, Post, Post.cmbIncomeCat, "Gifts")
            Fill(App, Post, Post.txbAmount, "1000")
            Fill(App, Post, Post.txbAllocated, "400")
            Save(App, Post, "Main Checking", "", "1000", "Bonus")
            ClosePost(App, Post)
            ' The 1000 income lifts checking to 5,000, while the budget total stays 450.
            Assert.Equal("$5,000.00 $300.00 $450.00", Totals(App, Main))
            Dim ID As Decimal = Db(LastID)
            Dim Change As TransChange = OpenChange(App, Main, ID)
            App.Click(Change, Change.cmbDelete)
            ' After Yes to the allotment question, the deletion shows in the totals and in the
            ' Gifts allotments right after the form closes.
            Assert.Contains("Income allotments connected to", App.Answer("Yes"))
            App.WaitGone(Of TransChange)()
            Assert.Equal("$4,000.00 $300.00 $450.00", Totals(App, Main))
            Assert.Equal(0D, Db(AllotSum, "Gifts"))
            ' Un-Delete offers to allocate the income again.
            Change = OpenChange(App, Main, ID)
            ' On a deleted transaction the same button reads "Un-Delete"; AllocOrNot offers the
            ' whole 1000 as unallocated and takes 400 again, restoring both totals and allotments.
            Assert.Equal("Un-Delete", App.Text(Change, Change.cmbDelete))
            App.Click(Change, Change.cmbDelete)
            Dim Alloc As AllocOrNot = App.Loaded(Of AllocOrNot)()
            Assert.Equal("$1,000.00", App.Text(Alloc, Alloc.txbNRIncome))
            Pick(App, Alloc, Alloc.cmbIncome, "Gifts")
            Fill(App, Alloc, Alloc.txbAllocAmt, "400")
            App.Click(Alloc, Alloc.cbtYes)
            App.WaitGone(Of TransChange)()
            Assert.Equal("$5,000.00 $300.00 $450.00", Totals(App, Main))
            Assert.Equal(400D, Db(AllotSum, "Gifts"))
        End Using
    End Sub

    <Fact>
    Public Sub ChangeWarnsOnCloseWithUnsavedEdits()
        If AppDriver.InParent() Then Return
        Using App As AppDriver = Budget.Open()
            Dim Main As MainScreen = App.WaitForm(Of MainScreen)()
            Dim Change As TransChange = OpenChange(App, Main, 1001D)
            ' Typing into the tracking label counts as an unsaved edit: this Close is cancelled
            ' and the form stays; the second Close, after the amount change, is confirmed, and
            ' Main Checking at its starting balance shows that 1600 was never written.
            App.Type(Change, Change.lblTracking, "Check #")
            App.Click(Change, Change.cbtClose)
            Assert.StartsWith("Changes will not be saved.", App.Answer("Cancel"))
            Assert.True(App.IsOpen(Of TransChange))
            Fill(App, Change, Change.txbAmount, "1600")
            App.Click(Change, Change.cbtClose)
            Assert.StartsWith("Changes will not be saved.", App.Ok())
            App.WaitGone(Of TransChange)()
            Assert.Equal(Budget.Checking1, Db(ActSum, "Main Checking"))
        End Using
    End Sub

#End Region

#Region "Search"

    ''' <summary>
    ''' Opens the search form through a menu or button, sets the criteria on a blank form, searches, and
    ''' returns the ledger with the descriptions it lists.
    ''' </summary>
    Private Shared Function Search(ByVal App As AppDriver, ByVal From As Form, ByVal Item As Object, ByVal Criteria As Action(Of TransSearch), ByRef Found As List(Of String)) As TransLedger
        ' The ledger already open, if any, is kept so that Loaded waits for a different ledger; a
        ' search started from a ledger's own button would otherwise find the old one at once.
        Dim Last As Form = App.Forms.OfType(Of TransLedger).FirstOrDefault
        App.Click(From, Item)
        Dim Find As TransSearch = App.Loaded(Of TransSearch)()
        App.Ui(Find, Sub()
                         ' Every criterion box is blanked, and the account and type are reset,
                         ' before Criteria runs, so each search uses only what its caller sets,
                         ' whatever the form shows when it opens.
                         For Each Box As TextBox In {Find.txbDateFrom, Find.txbDateTo, Find.txbDescFrom, Find.txbAmtFrom, Find.txbAmtTo}
                             Box.Text = ""
                         Next
                         Find.cmbAcct.SelectedIndex = 0
                         Find.cmbType.Text = ""
                         Criteria(Find)
                     End Sub)
        App.Click(Find, Find.cbtSearch)
        Dim Ledger As TransLedger = App.Loaded(Of TransLedger)(Function(f) f IsNot Last)
        ' Found holds the description column of every row, in grid order.
        Found = App.Ui(Ledger, Function() Ledger.dgvLedger.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(Ledger.TrDescr.Index).Value)).ToList)
        Return Ledger
    End Function

    ''' <summary>Double-clicks a ledger row, as the mouse does; waits for what it does unless it opens a window.</summary>
    Private Shared Sub DoubleClick(ByVal App As AppDriver, ByVal Ledger As TransLedger, ByVal Row As Integer, ByVal Opens As Boolean)
        App.DoubleClickCell(Ledger, Ledger.dgvLedger, Ledger.TrDescr.Index, Row)
        ' When a window opens, the caller waits for it with Loaded; otherwise Idle lets the ledger
        ' handle the click before the caller checks that nothing opened.
        If Not Opens Then App.Idle(Ledger)
    End Sub

    <Fact>
    Public Sub SearchListsOnlyMatchingTransactions()
        If AppDriver.InParent() Then Return
        Using App As AppDriver = Budget.Open()
            Dim Main As MainScreen = App.WaitForm(Of MainScreen)()
            Dim Found As List(Of String) = Nothing
            ' Nothing found yet: the notice, and Copy copies the headings alone.
            Dim Ledger As TransLedger = Search(App, Main, Main.mnuDocSrch, Sub(f) f.txbDescFrom.Text = "Old market", Found)
            Assert.Empty(Found)
            CopyFinds(App, Ledger, 0)
            Dim Post As TransPost = OpenPost(App, Main)
            ' Dated ten days back, so it falls inside the 15-to-5-days-ago range searched next.
            Fill(App, Post, Post.txbDocDate, Today.AddDays(-10).ToString("M/d/yyyy"))
            Save(App, Post, "Main Checking", "Groceries", "12.34", "Old market")
            ClosePost(App, Post)
            Dim ID As Decimal = Db(LastID)
            ' Refresh lists the posting, and takes the notice away.
            Refresh(App, Ledger, 1)
            Ledger = Search(App, Ledger, Ledger.tsbSearch, Sub(f)
                                                                                f.txbDateFrom.Text = Today.AddDays(-15).ToString("M/d/yyyy")
                                                                                f.txbDateTo.Text = Today.AddDays(-5).ToString("M/d/yyyy")
                                                                            End Sub, Found)
            Assert.Equal({"Old market"}, Found)
            ' A trailing * matches descriptions that begin with the text and a leading * those
            ' that end with it: four initial balances, two of them ending in "Checking".
            Ledger = Search(App, Ledger, Ledger.tsbSearch, Sub(f) f.txbDescFrom.Text = "Initial*", Found)
            Assert.Equal(4, Found.Count)
            Assert.All(Found, Sub(d) Assert.StartsWith("Initial Balance", d))
            Ledger = Search(App, Ledger, Ledger.tsbSearch, Sub(f) f.txbDescFrom.Text = "*Checking", Found)
            Assert.Equal({"Initial Balance - Checking", "Initial Balance - Checking"}, Found)
            Ledger = Search(App, Ledger, Ledger.tsbSearch, Sub(f)
                                                               ' The range 2000 to 3000 keeps one of the two
                                                               ' checking balances, and that row's account is
                                                               ' Savings.
                                                               f.txbAmtFrom.Text = "2000"
                                                               f.txbAmtTo.Text = "3000"
                                                           End Sub, Found)
            Assert.Equal({"Initial Balance - Checking"}, Found)
            Assert.StartsWith("Savings", App.Ui(Ledger, Function() CStr(Ledger.dgvLedger(Ledger.TrAcct.Index, 0).Value)))
            Ledger = Search(App, Ledger, Ledger.tsbSearch, Sub(f) Pick(App, f, f.cmbAcct, "Visa"), Found)
            Assert.Equal({"Initial Balance - Credit"}, Found)
            Ledger = Search(App, Ledger, Ledger.tsbSearch, Sub(f) f.cmbType.Text = "Expense", Found)
            ' The Expense type lists the new posting first, then the credit's initial balance.
            Assert.Equal({"Old market", "Initial Balance - Credit"}, Found)
            ' Renamed, it no longer matches: Refresh empties the grid and shows the notice once, and Copy copies no row.
            Ledger = Search(App, Ledger, Ledger.tsbSearch, Sub(f) f.txbDescFrom.Text = "Old market", Found)
            Dim Change As TransChange = OpenChange(App, Main, ID)
            App.Type(Change, Change.txbDescription, "New market")
            App.Click(Change, Change.cbtSave)
            App.WaitGone(Of TransChange)()
            ' A second Refresh must still find exactly one notice, so the notice is not added
            ' again on each empty refresh.
            Refresh(App, Ledger, 0)
            Refresh(App, Ledger, 0)
            CopyFinds(App, Ledger, 0)
        End Using
    End Sub

    ''' <summary>Clicks Refresh; waits for the rows, then checks that the no-match notice is shown only when there are none.</summary>
    Private Shared Sub Refresh(ByVal App As AppDriver, ByVal Ledger As TransLedger, ByVal Rows As Integer)
        App.Click(Ledger, Ledger.tsbRefresh)
        ' Waits for the grid to reach the count, since it refills after the click; the wait's
        ' message names it, e.g. "1 rows".
        App.WaitUntil(Function() App.Ui(Ledger, Function() Ledger.dgvLedger.Rows.Count) = Rows, Rows & " rows")
        ' The notice is a TextBox placed on the grid, counted by its text: one when there are no
        ' rows, none otherwise.
        Assert.Equal(If(Rows = 0, 1, 0), App.Ui(Ledger, Function() Ledger.dgvLedger.Controls.OfType(Of TextBox).Count(Function(t) t.Text = "No items match the search criteria.")))
    End Sub

    ''' <summary>Copies the ledger; checks the number of rows copied below the headings and returns the text.</summary>
    Private Shared Function CopyFinds(ByVal App As AppDriver, ByVal Ledger As TransLedger, ByVal Rows As Integer) As String
        App.Click(Ledger, Ledger.tsbCopy)
        Assert.Equal("Ledger has been copied to your system clipboard", App.Ok())
        Dim Copied As String = App.Ui(Ledger, Function() Clipboard.GetText)
        ' Splitting on carriage returns gives one piece for the headings plus one per row, e.g. 2
        ' pieces for 1 copied row.
        Assert.Equal(Rows + 1, Copied.Split(ControlChars.Cr).Length)
        Return Copied
    End Function

    <Fact>
    Public Sub LedgerCopiesOpensTransactionsAndListsAllotments()
        If AppDriver.InParent() Then Return
        Using App As AppDriver = Budget.Open()
            Dim Main As MainScreen = App.WaitForm(Of MainScreen)()
            Dim Found As List(Of String) = Nothing
            Dim Ledger As TransLedger = Search(App, Main, Main.mnuDocSrch, Sub(f) f.cmbType.Text = "Expense", Found)
            Dim Copied As String = CopyFinds(App, Ledger, 1)
            ' Copied fields are tab-separated; the credit expense shows as ($300.00) and is
            ' followed by its account.
            Assert.Contains("Initial Balance - Credit" & vbTab & "($300.00)" & vbTab & "Visa", Copied)
            DoubleClick(App, Ledger, 0, True)
            Dim Change As TransChange = App.Loaded(Of TransChange)()
            Assert.Equal("Initial Balance - Credit", App.Text(Change, Change.txbDescription))
            App.Click(Change, Change.cbtClose)
            App.WaitGone(Of TransChange)()
            ' Allotment rows not made by a transaction have no Trans#: Change asks for one, double-click does nothing.
            Ledger = Search(App, Ledger, Ledger.tsbSearch, Sub(f) f.chbAllotments.Checked = True, Found)
            Assert.Equal("Allotment List", App.Text(Ledger, Ledger.lblTitle))
            ' Only the rows ending in "Manual allotment" are compared, in grid order.
            ' Double-clicking the first row then waits with Idle and opens no change form, while
            ' Change asks for an ID with the box empty.
            Assert.Equal({"Expense -- Manual allotment", "Expense -- Manual allotment", "Income -- Manual allotment"}, Found.Where(Function(d) d.EndsWith("Manual allotment")))
            DoubleClick(App, Ledger, 0, False)
            Assert.False(App.IsOpen(Of TransChange))
            App.Click(Ledger, Ledger.tsbChange)
            Dim Entry As ChangeTransIDEntry = App.Loaded(Of ChangeTransIDEntry)()
            Assert.Equal("", App.Text(Entry, Entry.txbTransID))
            App.Click(Entry, Entry.cbtCancel)
            App.WaitGone(Of ChangeTransIDEntry)()
        End Using
    End Sub

#End Region

#Region "Print ledger"

    ''' <summary>
    ''' True when a cell of the page holds the text as the ledger page draws it there (Arial 9 at 300 dpi,
    ''' one line, centred vertically, to the right when Right): the cell's pixels match a rendering of it.
    ''' </summary>
    Private Shared Function Shows(ByVal Page As Drawing.Bitmap, ByVal Text As String, ByVal Cell As Drawing.RectangleF, ByVal Right As Boolean) As Boolean
        ' The expected image has the page's size at 300 dpi, so Arial 9 renders at the same pixel
        ' size as on the page; NoWrap keeps the text on one line.
        Using Expected As New Drawing.Bitmap(Page.Width, Page.Height), Look As New Drawing.StringFormat(Drawing.StringFormatFlags.NoWrap), Face As New Drawing.Font("Arial", 9)
            Expected.SetResolution(300, 300)
            Look.LineAlignment = Drawing.StringAlignment.Center
            If Right Then Look.Alignment = Drawing.StringAlignment.Far
            Using Pen As Drawing.Graphics = Drawing.Graphics.FromImage(Expected)
                Pen.DrawString(Text, Face, Drawing.Brushes.Black, Cell, Look)
            End Using
            ' A 4-pixel band inside each edge of the cell is skipped, e.g. for a cell from x 21 to
            ' x 483 only x 25 to 479 are compared; a single differing pixel returns False.
            For y As Integer = CInt(Cell.Top) + 4 To CInt(Cell.Bottom) - 4
                For x As Integer = CInt(Cell.Left) + 4 To CInt(Cell.Right) - 4
                    If Expected.GetPixel(x, y) <> Page.GetPixel(x, y) Then Return False
                Next
            Next
            Return True
        End Using
    End Function

    <Fact>
    Public Sub PrintLedgerShowsCategoryBalancesAndPreviews()
        If AppDriver.InParent() Then Return
        Using App As AppDriver = Budget.Open()
            Dim Main As MainScreen = App.WaitForm(Of MainScreen)()
            App.Click(Main, Main.mnuPrintLedger)
            Dim Print As PrintableFormat = App.Loaded(Of PrintableFormat)()
            Dim Page As Drawing.Bitmap = App.Ui(Print, Function() New Drawing.Bitmap(Print.pcbPrintout.Image))
            ' The left table: one row per expense category under the heading row, 34 rows to the page.
            Dim Row As Single = (Page.Height - 140) / 34
            Dim Lines As String()() = {New String() {"Groceries ($100/Weekly)", "150.00"}, New String() {"Rent ($800/Monthly)", "300.00"}, New String() {"Fun ($50/Weekly)", "0.00"}}
            For i As Integer = 1 To Lines.Length
                Assert.True(Shows(Page, Lines(i - 1)(0), New Drawing.RectangleF(21, 125 + i * Row, 462, Row), False), Lines(i - 1)(0))
                Assert.True(Shows(Page, Lines(i - 1)(1), New Drawing.RectangleF(483, 125 + i * Row, 234, Row), True), Lines(i - 1)(1))
            Next
            ' A different amount in the first row's amount cell must not match, so Shows is shown
            ' to tell texts apart.
            Assert.False(Shows(Page, "999.00", New Drawing.RectangleF(483, 125 + Row, 234, Row), True))
            HelpTests.PreviewPages(App, Print)
        End Using
    End Sub

#End Region

End Class
