Imports TelleVia

''' <summary>
''' A budget made by the program itself. The first test run that needs it goes through the first start (owner
''' name, Intro, the nine-step wizard) in a process of its own and keeps the settings and the budget file; each
''' test then starts from a copy of them and opens the budget with its password.
''' </summary>
Public NotInheritable Class Budget

    Public Const Owner As String = "Pat Tester", Name As String = "Family", Password As String = "pw123"
    ' What the wizard is given, and the totals the main window shows for it.
    Public Const Checking1 As Decimal = 1500, Checking2 As Decimal = 2500, Credit As Decimal = 300, Cash As Decimal = 100
    Public Const CheckingTotal As String = "$4,000.00", CreditTotal As String = "$300.00", BudgetTotal As String = "$450.00"

    Private Shared ReadOnly Snapshot As String = Path.Combine(AppDriver.SnapshotRoot, AppDriver.RunId)

    Public Shared ReadOnly Property FilePath As String
        Get
            Return Path.Combine(AppDriver.UserConfigDir, Name & ".mdb")
        End Get
    End Property

    ''' <summary>Goes through the first start: owner name, Intro ("don't show again"), and the wizard.</summary>
    Public Shared Sub FirstStart(ByVal App As AppDriver)
        Welcome(App)
        Wizard(App, Name)
        Assert.Contains("reconcile", App.Answer("No"))
        App.WaitForm(Of BeginPrompt)()
    End Sub

    ''' <summary>The first start up to the wizard: owner name, Intro ("don't show again").</summary>
    Public Shared Sub Welcome(ByVal App As AppDriver)
        Dim Info As GetUserInfo = App.WaitForm(Of GetUserInfo)()
        App.Type(Info, Info.txbName, Owner)
        App.Click(Info, Info.cbtContinue)
        Dim Welcome As Intro = App.WaitForm(Of Intro)()
        App.Ui(Welcome, Sub() Welcome.chbDontShow.Checked = True)
        App.Click(Welcome, Welcome.cbtContinue)
    End Sub

    ''' <summary>
    ''' The nine steps of Initialize with two checking accounts, a credit account, cash, two income and three expense
    ''' categories; with BadAllocation, a word is first typed as an income allocation.
    ''' </summary>
    Public Shared Sub Wizard(ByVal App As AppDriver, ByVal BudgetName As String, Optional ByVal BadAllocation As Boolean = False)
        Dim Setup As Initialize = App.WaitForm(Of Initialize)()
        App.Click(Setup, Setup.cbtNext)
        Dim Step1 As InitAccounts = App.WaitForm(Of InitAccounts)()
        AddAccount(App, Step1, "Main Checking", Checking1, True)
        AddAccount(App, Step1, "Savings", Checking2, False)
        Dim Step2 As InitAccounts = NextStep(Of InitAccounts)(App, Setup, Step1)
        AddAccount(App, Step2, "Visa", Credit, True)
        Dim Step3 As InitAccounts = NextStep(Of InitAccounts)(App, Setup, Step2)
        Dim Step4 As InitAccounts = NextStep(Of InitAccounts)(App, Setup, Step3)
        Dim Step5 As InitCash = NextStep(Of InitCash)(App, Setup, Step4)
        App.Type(Step5, Step5.txbCash, Cash.ToString)
        Dim Step6 As InitCategories = NextStep(Of InitCategories)(App, Setup, Step5)
        AddCategory(App, Step6, "Salary", 2000, "Monthly")
        AddCategory(App, Step6, "Gifts", 0, "Monthly")
        Dim Step7 As InitCategories = NextStep(Of InitCategories)(App, Setup, Step6)
        AddCategory(App, Step7, "Groceries", 100, "Weekly")
        AddCategory(App, Step7, "Rent", 800, "Monthly")
        AddCategory(App, Step7, "Fun", 50, "Weekly")
        Dim Step8 As InitAllocate = NextStep(Of InitAllocate)(App, Setup, Step7)
        Dim Boxes As List(Of TextBox) = App.Ui(Step8, Function() Step8.pnlCategories.Controls.OfType(Of TextBox).ToList)
        If BadAllocation Then
            ' The totals show ERROR until the word is mended, also after an expense box is left, and Next stays.
            ' Leaving the word's box checks it again: the focus moves to an expense box without waiting there.
            App.Ui(Step8, Sub() Boxes(0).Focus())
            App.Type(Step8, Boxes(0), "abc")
            App.Post(Step8, Sub() Boxes(2).Focus())
            Assert.Equal("Allocation amounts must be numeric values", App.Ok())
            App.Type(Step8, Boxes(2), "150")
            App.Key(Step8, "Return")
            Assert.Equal("ERROR", App.Text(Step8, Step8.txbAllocated))
            App.Activate(Setup)
            App.Click(Setup, Setup.cbtNext)
            App.Idle(Setup)
            Assert.False(App.IsOpen(Of InitName))
        End If
        For Each Entry In {"500", "0", "150", "300", "0"}.Zip(Boxes, Function(Amount, Box) New With {Amount, Box})
            App.Type(Step8, Entry.Box, Entry.Amount)
            App.Blur(Step8, Entry.Box)
        Next
        Dim Step9 As InitName = NextStep(Of InitName)(App, Setup, Step8)
        App.Type(Step9, Step9.txbName, BudgetName)
        App.Blur(Step9, Step9.txbName)
        App.Activate(Setup)
        App.Type(Step9, Step9.txbPassword, Password)
        App.Type(Step9, Step9.txbPasswordRpt, Password)
        App.Click(Setup, Setup.cbtNext)
        App.WaitGone(Of Initialize)()
    End Sub

    Private Shared Function NextStep(Of T As Form)(ByVal App As AppDriver, ByVal Setup As Initialize, ByVal Current As Form) As T
        App.Activate(Setup)
        App.Click(Setup, Setup.cbtNext)
        Return DirectCast(App.WaitFor(Function(f) TypeOf f Is T AndAlso f IsNot Current, GetType(T).Name), T)
    End Function

    Private Shared Sub AddAccount(ByVal App As AppDriver, ByVal Form As InitAccounts, ByVal AccountName As String, ByVal Balance As Decimal, ByVal Preferred As Boolean)
        App.Ui(Form, Sub()
                         Form.txbAcctName.Text = AccountName
                         Form.txbBalance.Text = Balance.ToString
                         Form.chbPreferred.Checked = Preferred
                         Form.cbtSave.PerformClick()
                     End Sub)
    End Sub

    Private Shared Sub AddCategory(ByVal App As AppDriver, ByVal Form As InitCategories, ByVal CategoryName As String, ByVal Allotment As Decimal, ByVal Period As String)
        App.Ui(Form, Sub()
                         Form.txbCatName.Text = CategoryName
                         Form.txbCatAllot.Text = Allotment.ToString
                         Form.cmbPeriodicity.Text = Period
                         Form.cbtSave.PerformClick()
                     End Sub)
    End Sub

    ''' <summary>Makes the kept budget when this test run has none yet (in a process of its own).</summary>
    Public Shared Sub MakeSnapshot()
        AppDriver.FreshInstall()
        Using App As New AppDriver
            FirstStart(App)
            ' Kept as after four openings of Transactions > Post, whose hints the other tests do not expect.
            App.Ui(App.WaitForm(Of BeginPrompt)(), Sub() PublicRoutines.UpdateSettingsFile("PostCount", Name, "4", SettingsTypeConstant.POSTCOUNTER, False, PublicVariables.pblUsrConfigFile))
            Copy(AppDriver.AppConfigDir, Path.Combine(Snapshot, "app"))
            Copy(AppDriver.ConfigHome, Path.Combine(Snapshot, "user"))
        End Using
    End Sub

    ''' <summary>Puts back the kept settings and budget, as left by the first start; the next start opens the budget.</summary>
    Public Shared Sub Restore()
        If Not Directory.Exists(Snapshot) Then AppDriver.RunChild(GetType(BudgetSnapshot), NameOf(BudgetSnapshot.Make))
        AppDriver.FreshInstall()
        Copy(Path.Combine(Snapshot, "app"), AppDriver.AppConfigDir)
        Copy(Path.Combine(Snapshot, "user"), AppDriver.ConfigHome)
    End Sub

    ''' <summary>Starts the program on the kept budget and opens it with its password: the main window with the budget.</summary>
    Public Shared Function Open() As AppDriver
        Restore()
        Dim App As New AppDriver
        Dim Entry As PasswordEntry = App.WaitForm(Of PasswordEntry)()
        App.Type(Entry, Entry.txbPassword, Password)
        App.Click(Entry, Entry.cbtOK)
        Dim Main As MainScreen = App.WaitForm(Of MainScreen)()
        App.WaitUntil(Function() App.Text(Main, Main).EndsWith(Name) AndAlso App.Text(Main, Main.lblBudgBal) <> "", "the budget opened")
        Return App
    End Function

    Private Shared Sub Copy(ByVal From As String, ByVal Target As String)
        Directory.CreateDirectory(Target)
        For Each Entry As String In Directory.GetFiles(From)
            File.Copy(Entry, Path.Combine(Target, Path.GetFileName(Entry)), True)
        Next
        For Each Entry As String In Directory.GetDirectories(From)
            Copy(Entry, Path.Combine(Target, Path.GetFileName(Entry)))
        Next
    End Sub

End Class

''' <summary>Runs Budget.MakeSnapshot in a child process.</summary>
Public Class BudgetSnapshot
    Public Shared Sub Make()
        Budget.MakeSnapshot()
    End Sub
End Class
