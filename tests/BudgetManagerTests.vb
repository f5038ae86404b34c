Imports System.Reflection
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
            ' One category of each periodicity, as the program stores them; the last allotment three weeks ago.
            Dim Plan = {New With {.Name = "Groceries", .Period = "Daily", .Allot = 10D, .Rate = 10D * 7},
                        New With {.Name = "Fun", .Period = "Weekly", .Allot = 50D, .Rate = 50D},
                        New With {.Name = "Gifts", .Period = "Biweekly", .Allot = 300D, .Rate = 300D / 2},
                        New With {.Name = "Rent", .Period = "Semi-monthly", .Allot = 400D, .Rate = CDec(400D * 24 / 365.25 * 7)},
                        New With {.Name = "Salary", .Period = "Monthly", .Allot = 2000D, .Rate = CDec(2000D * 12 / 365.25 * 7)},
                        New With {.Name = "Insurance", .Period = "Yearly", .Allot = 520D, .Rate = CDec(520D / 365.25 * 7)}}
            Sql("INSERT INTO Categories (CatInc_ID, Type, Name, Description, Notes, Per_Allotment, Periodicity, Per_Start, List_Position, IsPreferred, IsArchived, Created, Modified, LowBal_Alert, LowBal) " &
                "SELECT MAX(CatInc_ID) + 1, 'Expense', @p0, '', '', 0, 'Monthly', MAX(Per_Start), MAX(List_Position) + 1, 0, 0, MAX(Created), MAX(Modified), 0, 0 FROM Categories WHERE Type = 'Expense'", "Insurance")
            For Each Cat In Plan
                Sql("UPDATE Categories SET Periodicity = @p0, Per_Allotment = @p1 WHERE Name = @p2", Cat.Period, Cat.Allot, Cat.Name)
            Next
            Sql("UPDATE Allotments SET AlDate = @p0", Today.AddDays(-21).ToString("yyyy-MM-dd HH:mm:ss"))
            Dim Before As Dictionary(Of String, Decimal) = Plan.ToDictionary(Function(c) c.Name, Function(c) CategoryTotal(c.Name))

            Dim Mgr As BudgetManager = OpenManager(App)
            For Each Cat In Plan
                Dim Posted As List(Of Object()) = Sql("SELECT AlDate, Amount FROM Allotments WHERE Trans_ID = 10 AND CatInc_ID = (SELECT CatInc_ID FROM Categories WHERE Name = @p0)", Cat.Name)
                Assert.True(Posted.Count = 3, Cat.Name & ": " & Posted.Count & " weekly allotments")
                Dim Rate As Decimal = Math.Round(Cat.Rate, 4)
                For Each Row As Object() In Posted
                    Assert.Equal(DayOfWeek.Monday, CDate(Row(0)).DayOfWeek)
                    Assert.Equal(Rate, Math.Round(Convert.ToDecimal(Row(1)), 4))
                Next
                Dim Shown As String() = Cells(App, Mgr, Cat.Name).Select(Function(l) l.Text).ToArray
                Dim Listed As String() = {Format(Cat.Allot, "n"), Cat.Period, Format(Cat.Rate, "n")}
                Assert.Equal(Listed, Shown.Skip(Shown.Length - 4).Take(3).ToArray)
                If Shown.Length = 5 Then Assert.Equal(Format(Before(Cat.Name) + 3 * Rate, "n"), Shown(0))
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
            App.Click(Mgr, Mgr.tsbSave)
            Assert.Contains("Unbudgeted Income should not be negative", App.Ok())
            WaitBuilt(App, Mgr, Function() UnbudgetedIncome(App, Mgr) = -10, "unbudgeted income -10")

            ' The show/hide buttons of the adjustment columns.
            Rebuild(App, Mgr, Mgr.cbtHideExpAdj, Function() Mgr.dyntxbExpAdj(0) Is Nothing AndAlso Mgr.cbtShowExpAdj.Visible, "expense adjustments hidden")
            Rebuild(App, Mgr, Mgr.cbtHideAllAdj, Function() Mgr.dyntxbAvlAdj(0) Is Nothing AndAlso Mgr.dyntxbAllAdj(0) Is Nothing, "allocation adjustments hidden")
            Rebuild(App, Mgr, Mgr.cbtShowAllAdj, Function() Mgr.dyntxbAvlAdj(0) IsNot Nothing AndAlso Mgr.dyntxbAllAdj(0) IsNot Nothing, "allocation adjustments shown")
        End Using
    End Sub

    <Fact>
    Public Sub ScrollBarsDisabledWhenTheColumnsFit()
        If AppDriver.InParent() Then Return
        Using App As AppDriver = Budget.Open()
            Dim Mgr As BudgetManager = OpenManager(App)
            ' At its first size the columns are wider than the window: both horizontal bars scroll.
            Assert.True(App.Ui(Mgr, Function() Mgr.HScrollExp.Enabled AndAlso Mgr.HScrollInc.Enabled))
            ' Widened past its columns and refreshed, neither does.
            App.Ui(Mgr, Sub() Mgr.Width = 1150)
            Rebuild(App, Mgr, Mgr.tsbRefresh, Function() True, "the refreshed list")

            Assert.Equal({False, False}, App.Ui(Mgr, Function() New Boolean() {Mgr.HScrollExp.Enabled, Mgr.HScrollInc.Enabled}))
        End Using
    End Sub

    ''' <summary>Tools > Budget Manager on the main window.</summary>
    Private Shared Function OpenManager(ByVal App As AppDriver) As BudgetManager
        Dim Main As MainScreen = App.WaitForm(Of MainScreen)()
        App.Click(Main, Main.mnuBudMgr)
        Dim Mgr As BudgetManager = App.WaitForm(Of BudgetManager)()
        WaitBuilt(App, Mgr, Function() True, "the categories listed")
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

    ''' <summary>Allotments less spending of a category, read from the budget file.</summary>
    Private Shared Function CategoryTotal(ByVal Name As String) As Decimal
        Dim Row As Object() = Sql("SELECT (SELECT IFNULL(SUM(Amount), 0) FROM Allotments WHERE CatInc_ID = c.CatInc_ID) - " &
            "(SELECT IFNULL(SUM(t.Amount), 0) FROM Trans_Category t JOIN Transactions x ON x.Trans_ID = t.Trans_ID WHERE t.CatInc_ID = c.CatInc_ID AND x.IsDeleted = 0) " &
            "FROM Categories c WHERE Name = @p0", Name)(0)
        Return Math.Round(Convert.ToDecimal(Row(0)), 4)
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
