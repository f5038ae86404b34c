Imports Mono.Data.Sqlite
Imports TelleVia

''' <summary>
''' Tools > Budget Manager (categories, balances, weekly allotments, adjustments, category dialogs, history,
''' statistics, printable form) and Tools > History Analysis, on the budget the program made (Budget.Open).
''' </summary>
Public Class BudgetManagerTests

    <Fact>
    Public Sub ManagerListsCategoriesAndPostsWeeklyAllotmentsForEachPeriodicity()
        If AppDriver.InParent() Then Return
        Using App As AppDriver = Budget.Open()
            ' One category of each periodicity, as the program stores them, with the weekly rate BudgetControl gives it
            ' and the allocation made at set-up; the last allotment three weeks ago, so three Mondays have passed.
            Dim Plan = {New With {.Name = "Groceries", .Period = "Daily", .Allot = 10D, .Rate = 10D * 7, .Had = 150D},
                        New With {.Name = "Fun", .Period = "Weekly", .Allot = 50D, .Rate = 50D, .Had = 0D},
                        New With {.Name = "Gifts", .Period = "Biweekly", .Allot = 300D, .Rate = 300D / 2, .Had = 0D},
                        New With {.Name = "Rent", .Period = "Semi-monthly", .Allot = 400D, .Rate = CDec(400D * 24 / 365.25 * 7), .Had = 300D},
                        New With {.Name = "Salary", .Period = "Monthly", .Allot = 2000D, .Rate = CDec(2000D * 12 / 365.25 * 7), .Had = 500D},
                        New With {.Name = "Insurance", .Period = "Yearly", .Allot = 520D, .Rate = CDec(520D / 365.25 * 7), .Had = 0D}}
            Sql("INSERT INTO Categories (CatInc_ID, Type, Name, Description, Notes, Per_Allotment, Periodicity, Per_Start, List_Position, IsPreferred, IsArchived, Created, Modified, LowBal_Alert, LowBal) " &
                "SELECT MAX(CatInc_ID) + 1, 'Expense', @p0, '', '', 0, 'Monthly', MAX(Per_Start), MAX(List_Position) + 1, 0, 0, MAX(Created), MAX(Modified), 0, 0 FROM Categories WHERE Type = 'Expense'", "Insurance")
            For Each Cat In Plan
                Sql("UPDATE Categories SET Periodicity = @p0, Per_Allotment = @p1 WHERE Name = @p2", Cat.Period, Cat.Allot, Cat.Name)
            Next
            Sql("UPDATE Allotments SET AlDate = @p0", Today.AddDays(-21).ToString("yyyy-MM-dd HH:mm:ss"))

            Dim Mgr As BudgetManager = OpenManager(App)
            For Each Cat In Plan
                Dim Posted As List(Of Object()) = Sql("SELECT AlDate, Amount FROM Allotments WHERE Trans_ID = 10 AND CatInc_ID = (SELECT CatInc_ID FROM Categories WHERE Name = @p0)", Cat.Name)
                Assert.True(Posted.Count = 3, Cat.Name & ": " & Posted.Count & " weekly allotments")
                Dim Rate As Decimal = Math.Round(Cat.Rate, 4)
                For Each Row As Object() In Posted
                    Assert.Equal(DayOfWeek.Monday, CDate(Row(0)).DayOfWeek)
                    Assert.Equal(Rate, Math.Round(Convert.ToDecimal(Row(1)), 4))
                Next
                ' The row: (balance for expenses,) allotment, period, weekly amount, note.
                Dim Shown As String() = Texts(App, Mgr, Cat.Name)
                Assert.Equal({Format(Cat.Allot, "n"), Cat.Period, Format(Cat.Rate, "n")}, Shown.Skip(Shown.Length - 4).Take(3))
                If Shown.Length = 5 Then Assert.Equal(Format(Cat.Had + 3 * Rate, "n"), Shown(0))
            Next
        End Using
    End Sub

    <Fact>
    Public Sub AdjustmentsSavedChangeBalancesByTheirAmounts()
        If AppDriver.InParent() Then Return
        Using App As AppDriver = Budget.Open()
            Dim Mgr As BudgetManager = OpenManager(App)
            ' From the menu the allocation and income-allotment boxes show; expense adjustments are hidden.
            Assert.Null(Mgr.dyntxbExpAdj(0))
            Dim Rent As Decimal = Balance(App, Mgr, "Rent"), Unbudgeted As Decimal = UnbudgetedIncome(App, Mgr)
            Enter(App, Mgr, Mgr.dyntxbAvlAdj, "Rent", "40")
            Enter(App, Mgr, Mgr.dyntxbAllAdj, "Salary", "100")
            Assert.Equal(Rent + 40, Balance(App, Mgr, "Rent"))
            Assert.Equal(Unbudgeted + 60, UnbudgetedIncome(App, Mgr))
            ' Refresh asks first; Cancel keeps what was typed.
            App.Click(Mgr, Mgr.tsbRefresh)
            Assert.Contains("Adjustments have not been saved", App.Answer("Cancel"))
            Assert.Contains("Refresh aborted", App.Ok())
            Rebuild(App, Mgr, Mgr.tsbSave, Function() True, "the rows after saving")
            Assert.Equal(Rent + 40, Balance(App, Mgr, "Rent"))
            Assert.Equal(Unbudgeted + 60, UnbudgetedIncome(App, Mgr))
            Assert.Equal({40D, 100D}, Sql("SELECT a.Amount FROM Allotments a JOIN Categories c ON c.CatInc_ID = a.CatInc_ID " &
                "WHERE Trans_ID = 1 AND AlDate = @p0 AND Name IN ('Rent', 'Salary') AND a.Amount IN (40, 100) ORDER BY a.Amount",
                Today.ToString("yyyy-MM-dd HH:mm:ss")).Select(Function(r) Convert.ToDecimal(r(0))))

            ' Shown, the expense adjustment spends from the category through the cash account.
            Rebuild(App, Mgr, Mgr.cbtShowExpAdj, Function() Mgr.dyntxbExpAdj(0) IsNot Nothing, "the expense adjustment boxes")
            Dim Groceries As Decimal = Balance(App, Mgr, "Groceries")
            Enter(App, Mgr, Mgr.dyntxbExpAdj, "Groceries", "25")
            Rebuild(App, Mgr, Mgr.tsbSave, Function() True, "the rows after saving")
            Assert.Equal(Groceries - 25, Balance(App, Mgr, "Groceries"))
            Dim Posted As Object() = Sql("SELECT a.Amount, t.Amount, c.Name, x.Type FROM Transactions x JOIN Trans_Account a ON a.Trans_ID = x.Trans_ID " &
                "JOIN Accounts ac ON ac.Act_ID = a.Act_ID JOIN Trans_Category t ON t.Trans_ID = x.Trans_ID JOIN Categories c ON c.CatInc_ID = t.CatInc_ID " &
                "WHERE x.Description LIKE 'Adjustment for: Groceries%' AND ac.Name = 'Cash'").Single
            Assert.Equal(New Object() {-25D, 25D, "Groceries", "Expense"}, {Convert.ToDecimal(Posted(0)), Convert.ToDecimal(Posted(1)), Posted(2), Posted(3)})

            ' Allocating more than the unbudgeted income is warned about when saved.
            Unbudgeted = UnbudgetedIncome(App, Mgr)
            Enter(App, Mgr, Mgr.dyntxbAvlAdj, "Fun", (Unbudgeted + 10).ToString)
            ' The total shows -10 as typed; the rows built again after the message are waited for.
            Dim Typed As Control = App.Ui(Mgr, Function() Mgr.pnlTotals.Controls(0))
            App.Click(Mgr, Mgr.tsbSave)
            Assert.Contains("Unbudgeted Income should not be negative", App.Ok())
            WaitBuilt(App, Mgr, Function() UnbudgetedIncome(App, Mgr) = -10, "unbudgeted income -10", Typed)

            ' The show/hide buttons of the adjustment columns.
            Rebuild(App, Mgr, Mgr.cbtHideExpAdj, Function() Mgr.dyntxbExpAdj(0) Is Nothing AndAlso Mgr.cbtShowExpAdj.Visible, "expense adjustments hidden")
            Rebuild(App, Mgr, Mgr.cbtHideAllAdj, Function() Mgr.dyntxbAvlAdj(0) Is Nothing AndAlso Mgr.dyntxbAllAdj(0) Is Nothing, "allocation adjustments hidden")
            Rebuild(App, Mgr, Mgr.cbtShowAllAdj, Function() Mgr.dyntxbAvlAdj(0) IsNot Nothing AndAlso Mgr.dyntxbAllAdj(0) IsNot Nothing, "allocation adjustments shown")
        End Using
    End Sub

    <Fact>
    Public Sub CategoriesMadeAndChangedThroughTheirDialogs()
        If AppDriver.InParent() Then Return
        Using App As AppDriver = Budget.Open()
            Dim Mgr As BudgetManager = OpenManager(App)
            ' New: a name in use is refused with the form's message.
            App.Click(Mgr, Mgr.tmuNewCat)
            Dim Made As CategNew = App.WaitForm(Of CategNew)()
            App.Type(Made, Made.txbCatName, "Gifts")
            App.Click(Made, Made.cbtSave)
            Assert.Equal("Name already exists.  Please choose a new Name.", App.Ok())
            App.Ui(Made, Sub()
                             Made.txbCatName.Text = "Insurance"
                             Made.txbCatNotes.Text = "car and home"
                             Made.cmbPeriodicity.SelectedItem = "Yearly"
                             Made.txbLowBalance.Text = "20"
                         End Sub)
            App.Type(Made, Made.txbPerAllot, "520")
            App.Blur(Made, Made.txbPerAllot)
            App.Click(Made, Made.cbtSave)
            WaitBuilt(App, Mgr, Function() CategoryButton(Mgr, "Insurance") IsNot Nothing, "Insurance listed")
            Assert.Equal({"0.00", "520.00", "Yearly", "9.97", "car and home"}, Texts(App, Mgr, "Insurance"))
            Assert.Equal({"Expense", "True", "20"}, Sql("SELECT Type, LowBal_Alert, LowBal FROM Categories WHERE Name = 'Insurance'").Single.Select(Function(v) Convert.ToString(v)))
            ' Its history holds nothing yet: Copy copies the headings alone.
            App.Ui(Mgr, Sub() CategoryButton(Mgr, "Insurance").Checked = True)
            App.Click(Mgr, Mgr.tsbHistory)
            Dim Empty As CategoryLedger = App.Loaded(Of CategoryLedger)()
            App.Click(Empty, Empty.tsbCopy)
            Assert.Equal("Ledger has been copied to your system clipboard", App.Ok())
            App.Ui(Empty, Sub() Empty.Close())

            ' Change from the menu: a name in use is refused; then name, notes, allotment, period, and no alert.
            App.Ui(Mgr, Sub() CategoryButton(Mgr, "Insurance").Checked = True)
            App.Click(Mgr, Mgr.tmuChangeCat)
            Dim Change As CategChange = App.WaitForm(Of CategChange)()
            App.Type(Change, Change.txbCatName, "Rent")
            App.Click(Change, Change.cbtSave)
            Assert.Equal("Name already exists.  Please choose a new Name.", App.Ok())
            App.Ui(Change, Sub()
                               Change.txbCatName.Text = "Home Insurance"
                               Change.txbCatNotes.Text = "home only"
                               Change.cmbPeriodicity.SelectedItem = "Monthly"
                               Change.txbLowBalance.Text = ""
                           End Sub)
            App.Type(Change, Change.txbPerAllot, "45")
            App.Blur(Change, Change.txbPerAllot)
            App.Click(Change, Change.cbtSave)
            WaitBuilt(App, Mgr, Function() CategoryButton(Mgr, "Home Insurance") IsNot Nothing, "Home Insurance listed")
            Assert.Equal({"0.00", "45.00", "Monthly", "10.35", "home only"}, Texts(App, Mgr, "Home Insurance"))
            Assert.Equal("False", Convert.ToString(Sql("SELECT LowBal_Alert FROM Categories WHERE Name = 'Home Insurance'").Single()(0)))

            ' The period of biweekly income has a cycle start: next week's Monday here.
            App.Ui(Mgr, Sub() Mgr.tabMain.SelectedTab = Mgr.tabIncome)
            App.Ui(Mgr, Sub() CategoryButton(Mgr, "Gifts").Checked = True)
            App.Click(Mgr, Mgr.tmuChangeCat)
            Change = App.WaitForm(Of CategChange)()
            App.Ui(Change, Sub() Change.cmbPeriodicity.SelectedItem = "Biweekly")
            Assert.True(App.Ui(Change, Function() Change.cmbCycle.Visible))
            App.Ui(Change, Sub() Change.cmbCycle.SelectedItem = "Next week")
            App.Click(Change, Change.cbtSave)
            WaitBuilt(App, Mgr, Function() Cells(App, Mgr, "Gifts")(1).Text = "Biweekly", "Gifts biweekly")
            Dim NextMonday As Date = Today.AddDays(8 - Weekday(Today, FirstDayOfWeek.Monday))
            Assert.Equal(NextMonday, CDate(Sql("SELECT Per_Start FROM Categories WHERE Name = 'Gifts'").Single()(0)))
        End Using
    End Sub

    <Fact>
    Public Sub CategoriesSortedArchivedAndDeleted()
        If AppDriver.InParent() Then Return
        Using App As AppDriver = Budget.Open()
            Dim Mgr As BudgetManager = OpenManager(App)
            ' Sort: Fun to the top (and no further).
            App.Click(Mgr, Mgr.tmuSortCat)
            Dim Sorter As CategorySort = App.WaitForm(Of CategorySort)()
            App.Ui(Sorter, Sub() Sorter.lsbCategories.SelectedIndex = 2)
            For Each Move As String In {"", "", "First item cannot be moved up."}
                App.Click(Sorter, Sorter.cbtUpCat)
                If Move <> "" Then Assert.Equal(Move, App.Ok())
            Next
            App.Click(Sorter, Sorter.cbtSave)
            WaitBuilt(App, Mgr, Function() ExpenseNames(Mgr).First = "Fun", "Fun first")
            Assert.Equal({"Fun", "Groceries", "Rent"}, App.Ui(Mgr, Function() ExpenseNames(Mgr)))
            Assert.Equal({"Fun", "Groceries", "Rent"}, Sql("SELECT Name FROM Categories WHERE Type = 'Expense' ORDER BY List_Position").Select(Function(r) CStr(r(0))))

            ' Archive Groceries, then take it out of the archive in the change dialog.
            Delete(App, Mgr, "Groceries", Nothing)
            WaitBuilt(App, Mgr, Function() CategoryButton(Mgr, "Groceries").Text.EndsWith("(archived)"), "Groceries archived")
            Assert.Equal("0.00", Texts(App, Mgr, "Groceries")(1))
            App.Ui(Mgr, Sub() CategoryButton(Mgr, "Groceries").Checked = True)
            App.Click(Mgr, Mgr.tmuChangeCat)
            Dim Change As CategChange = App.WaitForm(Of CategChange)()
            Assert.True(App.Ui(Change, Function() Change.chbArchived.Checked AndAlso Change.chbArchived.Enabled AndAlso Change.txbCatName.ReadOnly))
            App.Ui(Change, Sub() Change.chbArchived.Checked = False)
            App.Click(Change, Change.cbtSave)
            WaitBuilt(App, Mgr, Function() CategoryButton(Mgr, "Groceries").Text.Trim = "Groceries", "Groceries back")
            Assert.Equal("100.00", Texts(App, Mgr, "Groceries")(1))

            ' Delete Fun (given an allocation first): its history moves to the replacement, not to itself.
            Enter(App, Mgr, Mgr.dyntxbAvlAdj, "Fun", "30")
            Rebuild(App, Mgr, Mgr.tsbSave, Function() True, "the rows after saving")
            Dim Rent As Decimal = Balance(App, Mgr, "Rent")
            Delete(App, Mgr, "Fun", "Fun")
            Assert.Equal("Replacement category cannot be the same as the deleted category", App.Ok())
            Dim Dialog As DelOrArchCat = App.WaitForm(Of DelOrArchCat)()
            App.Ui(Dialog, Sub() Dialog.cmbReplCat.SelectedItem = "Rent")
            App.Click(Dialog, Dialog.cbtContinue)
            WaitBuilt(App, Mgr, Function() CategoryButton(Mgr, "Fun") Is Nothing, "Fun deleted")
            Assert.Equal(Rent + 30, Balance(App, Mgr, "Rent"))
            Assert.Empty(Sql("SELECT * FROM Categories WHERE Name = 'Fun'"))
            ' Two expense categories are the least.
            App.Ui(Mgr, Sub() CategoryButton(Mgr, "Rent").Checked = True)
            App.Click(Mgr, Mgr.tmuDeleteCat)
            Assert.Equal("You must have at least 2 expense categories.", App.Ok())
        End Using
    End Sub

    <Fact>
    Public Sub CategoryHistoryStatisticsAndPrintableForm()
        If AppDriver.InParent() Then Return
        Using App As AppDriver = Budget.Open()
            Dim Mgr As BudgetManager = Spend(App, "Groceries", "40")
            Dim Left As Decimal = Balance(App, Mgr, "Groceries")
            ' View History: the allocation and the spending, with the running balance.
            App.Ui(Mgr, Sub() CategoryButton(Mgr, "Groceries").Checked = True)
            App.Click(Mgr, Mgr.tsbHistory)
            Dim Ledger As CategoryLedger = App.WaitForm(Of CategoryLedger)()
            App.WaitUntil(Function() App.Ui(Ledger, Function() Ledger.dgvLedger.Rows.Count >= 2), "the ledger's rows")
            Dim Rows As String()() = App.Ui(Ledger, Function() Ledger.dgvLedger.Rows.Cast(Of DataGridViewRow).Select(Function(r) {CStr(r.Cells("TrDesc").FormattedValue), CStr(r.Cells("Balance").FormattedValue)}).ToArray)
            Assert.Equal("Budget Category Ledger - Groceries", App.Text(Ledger, Ledger))
            Assert.Contains(Rows, Function(r) r(0) = "Budget Allocation (manual)")
            Assert.Contains(Rows, Function(r) r(0) = "Adjustment for: Groceries")
            Assert.Equal(Left, CDec(Rows.Last()(1)))
            ' A double-click on the spending opens it for change.
            Dim Spent As Integer = Array.FindIndex(Rows, Function(r) r(0) = "Adjustment for: Groceries")
            App.DoubleClickCell(Ledger, Ledger.dgvLedger, App.Ui(Ledger, Function() Ledger.dgvLedger.Columns("TrDesc").Index), Spent)
            Dim Change As TransChange = App.Loaded(Of TransChange)()
            Assert.Equal("Adjustment for: Groceries", App.Text(Change, Change.txbDescription))
            App.Click(Change, Change.cbtClose)
            App.WaitGone(Of TransChange)()

            ' Statistics from a month back: whole weeks only, so the start moves to four weeks back.
            App.Ui(Mgr, Sub() CategoryButton(Mgr, "Groceries").Checked = True)
            App.Click(Mgr, Mgr.tsbStat)
            Dim From As CategoryStatsDate = App.WaitForm(Of CategoryStatsDate)()
            App.Type(From, From.txbDate, Today.AddDays(1).ToShortDateString)
            App.Click(From, From.cbtOK)
            Assert.Equal("Date must be in the past", App.Ok())
            App.Type(From, From.txbDate, Today.AddDays(-30).ToShortDateString)
            App.Click(From, From.cbtOK)
            Dim Stats As CategoryStats = App.WaitForm(Of CategoryStats)()
            Assert.Equal({"Groceries", "$100.00 / Weekly", Format(Today.AddDays(-28), "M/d/yyyy"), "4", "$40.00", "$10.00", Format(Left, "c")},
                         App.Ui(Stats, Function() {Stats.lblCatInfo.Text, Stats.lblCurAmtInfo.Text, Stats.lblSDateInfo.Text, Stats.lblPeriodsInfo.Text, Stats.lblTotExpInfo.Text, Stats.lblAvgExpInfo.Text, Stats.lblCurAvlInfo.Text}))
            Assert.StartsWith("Start date adjusted", App.Text(Stats, Stats.lblSpNote))
            App.Ui(Stats, Sub() Stats.Close())
            App.WaitGone(Of CategoryStats)()
            ' Income has none.
            App.Ui(Mgr, Sub() CategoryButton(Mgr, "Salary").Checked = True)
            App.Click(Mgr, Mgr.tsbStat)
            Assert.Equal("Statistics are not valid for income", App.Ok())

            ' Print/Copy: the preview, and the rows on the clipboard.
            App.Click(Mgr, Mgr.tsbPrintCopy)
            Dim Printable As PrintableFormat = WaitPrintable(App)
            Assert.Equal("Printable Budget Manager", App.Text(Printable, Printable))
            ' The user looks at the preview first, then prints: the print still reaches the printer.
            HelpTests.PreviewPages(App, Printable)
            ' Printed, each page holds its strip of the drawn report whole: the image's width and height in inches fit the page.
            Dim Pdf As String = HelpTests.PrintToPdf(App, Printable)
            Dim Page As Double() = System.Text.RegularExpressions.Regex.Match(HelpTests.Output("pdfinfo", """" & Pdf & """"), "Page size:\s+([\d.]+) x ([\d.]+) pts").Groups.Cast(Of System.Text.RegularExpressions.Group).Skip(1).Select(Function(g) CDbl(g.Value) / 72).OrderByDescending(Function(d) d).ToArray
            Dim Images As String()() = HelpTests.Output("pdfimages", "-list """ & Pdf & """").Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).Skip(2).Select(Function(l) l.Split({" "c}, StringSplitOptions.RemoveEmptyEntries)).ToArray
            Assert.NotEmpty(Images)
            For Each Image As String() In Images
                Assert.InRange(CDbl(Image(3)) / CDbl(Image(12)), 1, Page(0))
                Assert.InRange(CDbl(Image(4)) / CDbl(Image(13)), 1, Page(1))
            Next
            ' A preview after the print still draws the pages into the preview, not to the printer.
            HelpTests.PreviewPages(App, Printable)
            App.Click(Printable, App.Ui(Printable, Function() Printable.pnlToolbar.Controls.OfType(Of Button).Single(Function(b) b.Text = "Copy")))
            Assert.Contains("copied to your system clipboard", App.Ok())
            Dim Copied As String = App.Ui(Printable, Function() Clipboard.GetText())
            Assert.Contains(vbCrLf & "Groceries" & vbTab & "0.00" & vbTab & "0.00" & vbTab & Format(Left, "n") & vbTab & "100.00" & vbTab & "Weekly" & vbTab & "100.00", Copied)
            Assert.Contains(vbCrLf & "Salary" & vbTab & vbTab & "0.00" & vbTab & vbTab & "2,000.00" & vbTab & "Monthly", Copied)
        End Using
    End Sub

    <Fact>
    Public Sub HistoryAnalysisShowsSpendingByCategoryWithItsPie()
        If AppDriver.InParent() Then Return
        Using App As AppDriver = Budget.Open()
            Spend(App, "Groceries", "30", "Rent", "10")
            Dim Main As MainScreen = App.WaitForm(Of MainScreen)()
            App.Click(Main, Main.mnuHistory)
            Dim Dates As HistoryDates = App.Loaded(Of HistoryDates)()
            ' Not a date, or a date to come, is refused.
            For Each Refused In {New With {.From = "someday", .Message = "You must enter a valid date."},
                                 New With {.From = Today.AddDays(1).ToShortDateString, .Message = "Dates must be in the past"}}
                App.Type(Dates, Dates.txbDateFrom, Refused.From)
                App.Click(Dates, Dates.cbtOK)
                Assert.Equal(Refused.Message, App.Ok())
            Next
            App.Type(Dates, Dates.txbDateFrom, Today.AddDays(-7).ToShortDateString)
            App.Click(Dates, Dates.cbtOK)
            Dim Report As PrintableFormat = WaitPrintable(App)
            Assert.Equal("Printable History Analysis", App.Text(Report, Report))
            ' The pie starts at the top and goes clockwise, largest first: Groceries (30 of 40) takes three quarters,
            ' Rent the top-left quarter. Its box is 150, 300, 1800 wide on the 300 dpi page.
            Dim Pie As Drawing.Color() = App.Ui(Report, Function()
                                                    Dim Page As Drawing.Bitmap = CType(Report.pcbPrintout.Image, Drawing.Bitmap)
                                                    Return {Page.GetPixel(1500, 1500), Page.GetPixel(600, 1500), Page.GetPixel(600, 750)}
                                                End Function)
            Assert.Equal({Drawing.Color.Aqua.ToArgb, Drawing.Color.Aqua.ToArgb, Drawing.Color.Green.ToArgb}, Pie.Select(Function(c) c.ToArgb))
            App.Click(Report, App.Ui(Report, Function() Report.pnlToolbar.Controls.OfType(Of Button).Single(Function(b) b.Text = "Copy Table")))
            Assert.Contains("copied to your system clipboard", App.Ok())
            Assert.Equal("Category" & vbTab & "Total Expenses" & vbCrLf & "Groceries" & vbTab & "$30.00" & vbCrLf & "Rent" & vbTab & "$10.00" & vbCrLf & "Fun" & vbTab & "$0.00",
                         App.Ui(Report, Function() Clipboard.GetText()))
        End Using
    End Sub

    <Fact>
    Public Sub ScrollBarsDisabledWhenTheColumnsFit()
        If AppDriver.InParent() Then Return
        Using App As AppDriver = Budget.Open()
            Dim Mgr As BudgetManager = OpenManager(App)
            ' At its first size the columns are wider than the window: both horizontal bars scroll.
            Assert.True(App.Ui(Mgr, Function() Mgr.HScrollExp.Enabled AndAlso Mgr.HScrollInc.Enabled))
            ' Widened past its columns and refreshed (Refresh_BudgetManager, not the resize handler), neither does.
            App.Ui(Mgr, Sub() Mgr.Width = 1150)
            Rebuild(App, Mgr, Mgr.tsbRefresh, Function() True, "the refreshed list")
            Assert.Equal({False, False}, App.Ui(Mgr, Function() New Boolean() {Mgr.HScrollExp.Enabled, Mgr.HScrollInc.Enabled}))
        End Using
    End Sub

    <Fact>
    Public Sub ClosedDialogsAreCollectedWithoutEndingTheProgram()
        If AppDriver.InParent() Then Return
        Using App As AppDriver = Budget.Open()
            Dim Main As MainScreen = App.WaitForm(Of MainScreen)()
            RefuseHistoryDates(App, Main)
            For Pass As Integer = 1 To 2
                GC.Collect()
                GC.WaitForPendingFinalizers()
            Next
            ' The program goes on: History Analysis opens again.
            RefuseHistoryDates(App, Main)
            Assert.True(App.Running)
        End Using
    End Sub

    ''' <summary>
    ''' History Analysis with a refused date, then Cancel, four times. Mono makes the message box a form the dialog owns;
    ''' a finalizer that removes it lays out the dialog, whose fonts may be finalized already. Nothing here keeps the dialogs.
    ''' </summary>
    <Runtime.CompilerServices.MethodImpl(Runtime.CompilerServices.MethodImplOptions.NoInlining)>
    Private Shared Sub RefuseHistoryDates(ByVal App As AppDriver, ByVal Main As MainScreen)
        For Pass As Integer = 1 To 4
            App.Click(Main, Main.mnuHistory)
            Dim Dates As HistoryDates = App.Loaded(Of HistoryDates)()
            App.Type(Dates, Dates.txbDateFrom, "someday")
            App.Click(Dates, Dates.cbtOK)
            App.Ok()
            App.Click(Dates, Dates.cbtCancel)
            App.WaitGone(Of HistoryDates)()
        Next
    End Sub

    ''' <summary>Tools > Budget Manager on the main window.</summary>
    Private Shared Function OpenManager(ByVal App As AppDriver) As BudgetManager
        Dim Main As MainScreen = App.WaitForm(Of MainScreen)()
        App.Click(Main, Main.mnuBudMgr)
        Dim Mgr As BudgetManager = App.WaitForm(Of BudgetManager)()
        WaitBuilt(App, Mgr, Function() True, "the categories listed")
        Return Mgr
    End Function

    ''' <summary>The printable form once its page is drawn (its Load lets messages through).</summary>
    Private Shared Function WaitPrintable(ByVal App As AppDriver) As PrintableFormat
        Dim Printable As PrintableFormat = App.WaitForm(Of PrintableFormat)()
        App.WaitUntil(Function() App.Ui(Printable, Function() Printable.pcbPrintout.Image IsNot Nothing), "the page drawn")
        Return Printable
    End Function

    ''' <summary>Opens the Budget Manager and saves expense adjustments (name, amount, ...): spending from those categories.</summary>
    Private Shared Function Spend(ByVal App As AppDriver, ByVal ParamArray Amounts As String()) As BudgetManager
        Dim Mgr As BudgetManager = OpenManager(App)
        Rebuild(App, Mgr, Mgr.cbtShowExpAdj, Function() Mgr.dyntxbExpAdj(0) IsNot Nothing, "the expense adjustment boxes")
        For i As Integer = 0 To Amounts.Length - 1 Step 2
            Enter(App, Mgr, Mgr.dyntxbExpAdj, Amounts(i), Amounts(i + 1))
        Next
        Rebuild(App, Mgr, Mgr.tsbSave, Function() True, "the rows after saving")
        Return Mgr
    End Function

    ''' <summary>
    ''' Waits until the Budget Manager has built its rows (again, when Since is the totals label of the earlier rows)
    ''' and the condition holds. Messages get through while Refresh_BudgetManager adds the rows, so a check may come
    ''' half way; the totals row is added last.
    ''' </summary>
    Private Shared Sub WaitBuilt(ByVal App As AppDriver, ByVal Mgr As BudgetManager, ByVal Condition As Func(Of Boolean), ByVal What As String, Optional ByVal Since As Control = Nothing)
        App.WaitUntil(Function() App.Ui(Mgr, Function()
                                                 Try
                                                     Return Mgr.pnlTotals.Controls.Count = 4 AndAlso Not Mgr.pnlTotals.Controls.Contains(Since) AndAlso Condition()
                                                 Catch ex As NullReferenceException
                                                     Return False
                                                 End Try
                                             End Function), What)
    End Sub

    ''' <summary>Clicks a Budget Manager button or menu item that rebuilds the rows, and waits for the new rows.</summary>
    Private Shared Sub Rebuild(ByVal App As AppDriver, ByVal Mgr As BudgetManager, ByVal Item As Object, ByVal Condition As Func(Of Boolean), ByVal What As String)
        Dim Built As Control = App.Ui(Mgr, Function() Mgr.pnlTotals.Controls(0))
        App.Click(Mgr, Item)
        WaitBuilt(App, Mgr, Condition, What, Built)
    End Sub

    ''' <summary>
    ''' The labels of a category's row, left to right, found by position as Refresh_BudgetManager lays them out: the
    ''' name's radio button and the row's data share a top. Expense: balance, allotment, period, weekly, note; income:
    ''' allotment, period, weekly, note.
    ''' </summary>
    Private Shared Function Cells(ByVal App As AppDriver, ByVal Mgr As BudgetManager, ByVal Name As String) As List(Of Label)
        Return App.Ui(Mgr, Function()
                               Dim Button As RadioButton = CategoryButton(Mgr, Name)
                               Dim Data As Panel = If(Button.Parent Is Mgr.pnlExpCat, Mgr.pnlExpCatData, Mgr.pnlIncCatData)
                               Return Data.Controls.OfType(Of Label).Where(Function(l) l.Top = Button.Top).OrderBy(Function(l) l.Left).ToList
                           End Function)
    End Function

    Private Shared Function Texts(ByVal App As AppDriver, ByVal Mgr As BudgetManager, ByVal Name As String) As String()
        Return Cells(App, Mgr, Name).Select(Function(l) l.Text).ToArray
    End Function

    Private Shared Function ExpenseNames(ByVal Mgr As BudgetManager) As String()
        Return Mgr.pnlExpCat.Controls.OfType(Of RadioButton).OrderBy(Function(r) r.Top).Select(Function(r) r.Text.Trim).ToArray
    End Function

    ''' <summary>Categories > Delete on a category: archives it (Replacement Nothing) or deletes it for the replacement.</summary>
    Private Shared Sub Delete(ByVal App As AppDriver, ByVal Mgr As BudgetManager, ByVal Name As String, ByVal Replacement As String)
        App.Ui(Mgr, Sub() CategoryButton(Mgr, Name).Checked = True)
        App.Click(Mgr, Mgr.tmuDeleteCat)
        Dim Dialog As DelOrArchCat = App.WaitForm(Of DelOrArchCat)()
        If Replacement IsNot Nothing Then App.Ui(Dialog, Sub()
                                                             Dialog.rbtDelete.Checked = True
                                                             Dialog.cmbReplCat.SelectedItem = Replacement
                                                         End Sub)
        App.Click(Dialog, Dialog.cbtContinue)
    End Sub

    ''' <summary>Types an amount into a category's box of an adjustment column and leaves it, as Tab does.</summary>
    Private Shared Sub Enter(ByVal App As AppDriver, ByVal Mgr As BudgetManager, ByVal Column As TextBox(), ByVal Name As String, ByVal Amount As String)
        Dim Box As TextBox = App.Ui(Mgr, Function() Column.First(Function(b) b.Top = CategoryButton(Mgr, Name).Top))
        App.Type(Mgr, Box, Amount)
        App.Blur(Mgr, Box)
    End Sub

    ''' <summary>The balance an expense category shows (the first label of its row).</summary>
    Private Shared Function Balance(ByVal App As AppDriver, ByVal Mgr As BudgetManager, ByVal Name As String) As Decimal
        Return CDec(Cells(App, Mgr, Name)(0).Text)
    End Function

    ''' <summary>The Unbudgeted Income total: the first label of the last totals row.</summary>
    Private Shared Function UnbudgetedIncome(ByVal App As AppDriver, ByVal Mgr As BudgetManager) As Decimal
        Return CDec(App.Ui(Mgr, Function() Mgr.pnlTotals.Controls.OfType(Of Label).OrderBy(Function(l) l.Left).First.Text))
    End Function

    ''' <summary>A category's radio button (its text is the name, with " **" when preferred or " (archived)").</summary>
    Private Shared Function CategoryButton(ByVal Mgr As BudgetManager, ByVal Name As String) As RadioButton
        Return Mgr.pnlExpCat.Controls.OfType(Of RadioButton).Concat(Mgr.pnlIncCat.Controls.OfType(Of RadioButton)) _
            .FirstOrDefault(Function(r) r.Text.Trim.Replace(" **", "").Replace(" (archived)", "") = Name)
    End Function

    ''' <summary>Runs SQL on the budget file (values as @p0, @p1, ...) and returns the rows.</summary>
    Private Shared Function Sql(ByVal Text As String, ByVal ParamArray Values As Object()) As List(Of Object())
        Dim Rows As New List(Of Object())
        Using Conn As New SqliteConnection("Data Source=" & Budget.FilePath)
            Conn.Open()
            Using Cmd As New SqliteCommand(Text, Conn)
                For i As Integer = 0 To Values.Length - 1
                    Cmd.Parameters.AddWithValue("@p" & i, Values(i))
                Next
                Using Reader As SqliteDataReader = Cmd.ExecuteReader()
                    While Reader.Read()
                        Dim Row(Reader.FieldCount - 1) As Object
                        Reader.GetValues(Row)
                        Rows.Add(Row)
                    End While
                End Using
            End Using
        End Using
        Return Rows
    End Function

End Class
