Imports TelleVia
Imports Mono.Data.Sqlite

''' <summary>Tools > Account Manager: the account lists, new/change/delete, alerts, the ledger and import into an account.</summary>
Public Class AccountTests

    <Fact>
    Public Sub ManagerListsAccountsAndKeepsSavedOrder()
        If AppDriver.InParent() Then Return
        Using App As AppDriver = Budget.Open()
            Dim Mgr As AcctManager = OpenManager(App)
            Assert.Equal({"Main Checking **|$1,500.00|", "Savings|$2,500.00|"}, Rows(App, Mgr, Mgr.dgvChecking))
            Assert.Equal({"Visa|$300.00|"}, Rows(App, Mgr, Mgr.dgvCredit))
            Assert.Equal({"Cash|", "Other Debt|$0.00", "Receivables|$0.00", "Checking Deleted|", "Credit Deleted|"}, Rows(App, Mgr, Mgr.dgvSpecial))
            ' Savings up, then down and up again; Save Order keeps it for the next opening.
            SelectRow(App, Mgr, Mgr.dgvChecking, 1)
            App.Click(Mgr, Mgr.cbtUpChecking)
            App.Click(Mgr, Mgr.cbtUpChecking)
            Assert.Equal("First item cannot be moved up.", App.Ok())
            App.Click(Mgr, Mgr.cbtDownChecking)
            App.Click(Mgr, Mgr.cbtUpChecking)
            App.Idle(Mgr)
            Assert.Equal({"Savings|$2,500.00|", "Main Checking **|$1,500.00|"}, Rows(App, Mgr, Mgr.dgvChecking))
            App.Click(Mgr, Mgr.cbtOrder)
            App.Answer("Yes")
            Assert.Equal("New sort order saved.", App.Ok())
            Mgr = OpenManager(App)
            Assert.Equal({"Savings|$2,500.00|", "Main Checking **|$1,500.00|"}, Rows(App, Mgr, Mgr.dgvChecking))
        End Using
    End Sub

    ''' <summary>Opens the Account Manager from the Tools menu (a new one replaces one already open).</summary>
    Private Shared Function OpenManager(ByVal App As AppDriver) As AcctManager
        Dim Main As MainScreen = App.WaitForm(Of MainScreen)()
        Dim Old As Form = App.Forms.FirstOrDefault(Function(f) TypeOf f Is AcctManager)
        App.Click(Main, Main.mnuActMgr)
        Dim Mgr As AcctManager = DirectCast(App.WaitFor(Function(f) TypeOf f Is AcctManager AndAlso f IsNot Old, "AcctManager"), AcctManager)
        App.WaitUntil(Function() App.Ui(Mgr, Function() Mgr.dgvSpecial.RowCount > 0), "the account lists filled")
        Return Mgr
    End Function

    ''' <summary>Selects a row of a grid as a click on it does.</summary>
    Private Shared Sub SelectRow(ByVal App As AppDriver, ByVal Owner As Form, ByVal Grid As DataGridView, ByVal Row As Integer)
        App.Ui(Owner, Sub()
                          Grid.CurrentCell = Grid(0, Row)
                          Grid.Rows(Row).Selected = True
                      End Sub)
    End Sub

    ''' <summary>The rows of a grid as the user reads them: the cells' shown texts joined by "|".</summary>
    Private Shared Function Rows(ByVal App As AppDriver, ByVal Owner As Form, ByVal Grid As DataGridView) As String()
        Return App.Ui(Owner, Function() Grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) String.Join("|", r.Cells.Cast(Of DataGridViewCell).Select(Function(c) CStr(If(c.FormattedValue, ""))))).ToArray)
    End Function

End Class
