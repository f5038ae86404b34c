Imports Mono.Data.Sqlite
Imports TelleVia

''' <summary>
''' Bank connection (AutoSync) and the web pages the program opens, against the stand-ins of stubs/server: the bank
''' list and missing-bank report services, the OFX bank (user alice / secret1) and the browser. stubs/env.sh starts
''' them and names them in the STUB_* variables.
''' </summary>
Public Class BankTests

    ''' <summary>
    ''' Sign-on credentials the bank list's banks accept in these tests; the password is never
    ''' stored as typed, but as OFXRoutines.OFXEncrypt(Secret), which the first test checks in the
    ''' Accounts table.
    ''' </summary>
    Private Const User As String = "alice", Secret As String = "secret1"
    ''' <summary>
    ''' Account numbers FillSync types: Routing goes in only where the routing box is visible,
    ''' Checking is the checking account, and Card is the credit card whose imported transactions
    ''' are counted at the end of the AutoSync test.
    ''' </summary>
    Private Const Checking As String = "1234567890", Routing As String = "123456789", Card As String = "5500123412341234"

    <Fact>
    Public Sub NewAccountTakesBankFromListAndSavesAutoSync()
        ' The body runs only where AppDriver.InParent() is False; elsewhere the test returns at
        ' once.
        If AppDriver.InParent() Then Return
        Using App As AppDriver = Budget.Open()
            Dim Manager As AcctManager = OpenManager(App)
            Dim Sync As AcctSync = NewAccountSync(App, Manager, "Loop Checking")
            Dim Banks As OFXBankList = GetFI(App, Sync)
            Assert.Contains("Loopback Savings Bank", App.Ui(Banks, Function() Banks.lsbBanks.Items.Cast(Of String).ToList))
            SelectBank(App, Banks, 0)
            ' Choosing the first bank fills organisation, ID, URL and OFX version on the AutoSync
            ' form, so the test types none of them.
            Assert.Equal({"LOOPBANK", "9999", Stub("STUB_OFX_URL"), "102"}, App.Ui(Sync, Function() {Sync.txbOrg.Text, Sync.txbID.Text, Sync.txbUrl.Text, Sync.ofx_vers}))
            FillSync(App, Sync, Checking, Secret)
            ' The same URL with http instead of https must be refused on Save. The form stays
            ' open, so the https URL can be typed and saved again.
            App.Type(Sync, Sync.txbUrl, Stub("STUB_OFX_URL").Replace("https:", "http:"))
            App.Click(Sync, Sync.cbtSave)
            Assert.Contains("must always start with 'https://'", App.Ok())
            App.Type(Sync, Sync.txbUrl, Stub("STUB_OFX_URL"))
            App.Click(Sync, Sync.cbtSave)
            ' Closed waits until the AutoSync dialog has returned, so that the New Account form
            ' reads the saved settings before its own Save is clicked.
            Closed(App, Sync)
            Dim NewAcct As AcctNew = App.WaitForm(Of AcctNew)()
            App.Click(NewAcct, NewAcct.cbtSave)
            Closed(App, NewAcct)
            ' The Sync button becomes visible once an account with AutoSync exists.
            Assert.True(App.Ui(Manager, Function() Manager.cbtSync.Visible))
            ' Row turns every column into invariant text, so the AutoSync flag reads as "True".
            ' The routing number is stored because its box was visible for a checking account.
            Assert.Equal({"True", "LOOPBANK", "9999", Stub("STUB_OFX_URL"), Routing, Checking, "CHECKING", "102", User, OFXRoutines.OFXEncrypt(Secret)},
                         Row("SELECT AutoSync, FI_Org, FI_ID, FI_Url, OFX_Routing, OFX_Account, OFX_ActType, OFX_Vers, OFX_UserID, OFX_Psw FROM Accounts WHERE Name = @p0", "Loop Checking"))
        End Using
    End Sub

    <Fact>
    Public Sub ReportOfMissingBankReachesService()
        If AppDriver.InParent() Then Return
        ' The report log is cleared first, so the check at the end sees only this test's request;
        ' File.Delete ignores a missing file.
        File.Delete(Stub("STUB_REPORT_LOG"))
        Using App As AppDriver = Budget.Open()
            Dim Sync As AcctSync = NewAccountSync(App, OpenManager(App), "Loop Checking")
            Dim Banks As OFXBankList = GetFI(App, Sync)
            App.Click(Banks, Banks.cbtReport)
            Dim Report As OFXBankRequest = App.WaitForm(Of OFXBankRequest)()
            App.Type(Report, Report.txbBankName, "Prairie State Bank")
            App.Type(Report, Report.txbState, "KS")
            App.Type(Report, Report.txbEmail, "pat@example")
            App.Click(Report, Report.cbtSend)
            ' An address without a dot is refused with a message and the form stays open for a
            ' corrected one.
            Assert.Contains("correct format", App.Ok())
            App.Type(Report, Report.txbEmail, "pat@example.com")
            App.Click(Report, Report.cbtSend)
            Assert.Contains("Your request has been sent", App.Ok())
            ' After a sent report the bank list closes as well.
            App.WaitGone(Of OFXBankList)()
            ' The service writes one line per request: address, bank name and state, each followed
            ' by a tab.
            Assert.Equal({"pat@example.com" & vbTab & "Prairie State Bank" & vbTab & "KS" & vbTab}, File.ReadAllLines(Stub("STUB_REPORT_LOG")))
        End Using
    End Sub

    <Fact>
    Public Sub ChangedPasswordReplacesOldOneAtBank()
        If AppDriver.InParent() Then Return
        ' The bank's data is saved here and written back in Finally, because the password changes
        ' below alter what the bank accepts. Later tests can then still sign on with Secret, even
        ' when an assertion fails.
        Dim Bank As String = File.ReadAllText(Stub("STUB_BANK_DATA"))
        Try
            Using App As AppDriver = Budget.Open()
                Dim Sync As AcctSync = NewAccountSync(App, OpenManager(App), "Loop Checking")
                SelectBank(App, GetFI(App, Sync), 0)
                App.Type(Sync, Sync.txbUser, User)
                ChangePassword(App, Sync, Secret, "fresh22")
                Assert.Contains("Password changed at bank", App.Ok())
                ' After a successful change the new password replaces the old one in the password
                ' box.
                Assert.Equal("fresh22", App.Text(Sync, Sync.txbPassword))
                ' Secret is no longer the bank's password, so the bank refuses. The dialog stays
                ' open and is returned so it can be cancelled.
                Dim Refused As OFXNewPsw = ChangePassword(App, Sync, Secret, "other33")
                Assert.Contains("Invalid User ID and/or password", App.Ok())
                App.Click(Refused, Refused.cbtCancel)
                Closed(App, Refused)
                ' Changing back to Secret leaves the bank in its first state, even before Finally
                ' restores the file.
                ChangePassword(App, Sync, "fresh22", Secret)
                Assert.Contains("Password changed at bank", App.Ok())
            End Using
        Finally
            File.WriteAllText(Stub("STUB_BANK_DATA"), Bank)
        End Try
    End Sub

    ''' <summary>AutoSync of a checking account (OFX 1) and a credit card (OFX 2), then again over the same period.</summary>
    <Fact>
    Public Sub AutoSyncPostsNewBankTransactionsOnce()
        If AppDriver.InParent() Then Return
        Using App As AppDriver = Budget.Open()
            Dim Main As MainScreen = App.WaitForm(Of MainScreen)()
            Dim Manager As AcctManager = OpenManager(App)
            ' Bank 0 is given to the checking account and bank 1 to the card; the card's bank
            ' gives OFX version "200".
            SetUpSync(App, Manager, Manager.dgvChecking, Checking, Secret, 0)
            SetUpSync(App, Manager, Manager.dgvCredit, Card, Secret, 1)
            ' Edited again without a bank from the list, the card keeps its bank's OFX version.
            SetUpSync(App, Manager, Manager.dgvCredit, Card, Secret, -1)
            ' SetUpSync with -1 skips the bank list, so the version set by bank 1 must survive the
            ' edit.
            Assert.Equal({"200"}, Row("SELECT OFX_Vers FROM Accounts WHERE OFX_Account = @p0", Card))
            StartAutoSync(App, Manager)
            ' Nothing as Previous lets any import form match.
            Dim Grid As UploadTransTemplate = NextImport(App, Nothing)
            ' Each row becomes description|amount|tracking, with the amount forced to two
            ' decimals. The fuel row has no tracking value.
            Assert.Equal({"Fuel station|-60.25|", "Cafe|-15.00|105"}, App.Ui(Grid, Function() Grid.dgvTemplate.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("colDescription").Value & "|" & CDec(r.Cells("colAmount").Value).ToString("0.00") & "|" & r.Cells("colTracking").Value).ToArray))
            Dim Report As String = Upload(App, Grid)
            Assert.Contains("Main Checking successfully updated", Report)
            ' The bank's and the program's balances are separated by a single vbCr.
            Assert.Contains("bank is reporting a balance of $3,259.65" & vbCr & "In 3D Budget you have a balance of $1,424.75", Report)
            ' Passing the checking import makes NextImport wait for a different form: the card's.
            Grid = NextImport(App, Grid)
            Assert.Equal("Restaurant", App.Ui(Grid, Function() Grid.dgvTemplate.Rows(0).Cells("colDescription").Value))
            Assert.Contains("Visa successfully updated", Upload(App, Grid))
            Assert.Contains("completed for Main Checking, Visa.", App.Ok())
            ' The main screen's balances, after both accounts are posted.
            Assert.Equal({"$3,924.75", "$332.40"}, App.Ui(Main, Function() {Main.lblCheckBal.Text, Main.lblCredBal.Text}))
            ' LastSync is stored as today at midnight, in this text form, for both AutoSync
            ' accounts.
            Dim Synced As String = Today.ToString("yyyy-MM-dd 00:00:00")
            Assert.Equal({Synced, Synced}, Row("SELECT MIN(LastSync), MAX(LastSync) FROM Accounts WHERE AutoSync = 1"))
            Pick(App, Manager, Manager.dgvChecking)
            App.Click(Manager, Manager.cbtLedger)
            Dim Ledger As AccountLedger = App.WaitForm(Of AccountLedger)()
            ' The ledger may fill after its form appears, so the test waits until both bank
            ' descriptions are among its rows.
            App.WaitUntil(Function() App.Ui(Ledger, Function() Ledger.dgvLedger.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("colDescription").Value).Intersect({"Fuel station", "Cafe"}).Count = 2), "the bank's transactions in the ledger")
            ' Over a period that overlaps the last one the bank sends the same transactions again: none is posted twice.
            Execute("UPDATE Accounts SET LastSync = @p0 WHERE AutoSync = 1", "2010-01-01 00:00:00")
            ' LastSync was moved far back, so the bank sends the already posted transactions
            ' again.
            StartAutoSync(App, Manager)
            ' Reset, so the first import of this run is not required to differ from a form of the
            ' earlier run.
            Grid = Nothing
            For Each Name As String In {"Main Checking", "Visa"}
                Grid = NextImport(App, Grid)
                ' Every transaction is a duplicate, so no row is offered. NextImport still returns
                ' because it also accepts the upload button reading "Next".
                Assert.Equal(0, App.Ui(Grid, Function() Grid.dgvTemplate.Rows.Count))
                Assert.Contains(Name & " successfully updated", Upload(App, Grid))
            Next
            ' Dismisses the completion message.
            App.Ok()
            ' Imported IDs begin with the bank's organisation and ID. Three is the two checking
            ' rows plus the one card row from the first run, so the second run added none.
            Assert.Equal("3", Row("SELECT COUNT(*) FROM Transactions WHERE FI_TID LIKE @p0", "LOOPBANK9999%")(0))
        End Using
    End Sub

    <Fact>
    Public Sub AutoSyncReportsRefusedPasswordAndAsksForMissingOne()
        If AppDriver.InParent() Then Return
        Using App As AppDriver = Budget.Open()
            Dim Manager As AcctManager = OpenManager(App)
            SetUpSync(App, Manager, Manager.dgvChecking, Checking, "wrong99", 0)
            StartAutoSync(App, Manager)
            ' The refusal names the account it happened on.
            Assert.Contains("Invalid User ID and/or password for Main Checking", App.Ok())
            ' Signed on, but no such account at the bank: an error, with nothing to import and the last sync kept.
            Dim LastSync As String() = Row("SELECT LastSync FROM Accounts WHERE AutoSync = 1")
            ' The right password with an account number the bank does not hold.
            SetUpSync(App, Manager, Manager.dgvChecking, "999", Secret, 0)
            StartAutoSync(App, Manager)
            Assert.StartsWith("Unspecified error for Main Checking", App.Ok())
            Assert.False(App.IsOpen(Of UploadTransTemplate)())
            ' LastSync is compared with the value read before, so a failed sync must not advance
            ' it.
            Assert.Equal(LastSync, Row("SELECT LastSync FROM Accounts WHERE AutoSync = 1"))
            ' An empty password checks chbNoPsw in FillSync, so AutoSync must ask for it.
            SetUpSync(App, Manager, Manager.dgvChecking, Checking, "", 0)
            StartAutoSync(App, Manager)
            Dim Prompt As OFXPasswordEntry = App.WaitForm(Of OFXPasswordEntry)()
            ' The prompt's instructions may be set after the form shows, so the test waits for the
            ' account's name.
            App.WaitUntil(Function() App.Text(Prompt, Prompt.lblInstructions).EndsWith("password for Main Checking"), "the prompt for Main Checking")
            App.Click(Prompt, Prompt.cbtCancel)
            ' Cancelling the prompt aborts the whole run, and no import form opens.
            Assert.StartsWith("AutoSync aborted on Main Checking", App.Ok())
            Assert.False(App.IsOpen(Of UploadTransTemplate)())
        End Using
    End Sub

    <Fact>
    Public Sub WebPagesOpenInBrowser()
        If AppDriver.InParent() Then Return
        ' Cleared so Browsed matches only pages requested in this test.
        File.Delete(Stub("STUB_BROWSER_LOG"))
        Using App As AppDriver = Budget.Open()
            Dim Main As MainScreen = App.WaitForm(Of MainScreen)()
            ' Reads a key of the program's settings file on the UI thread, with an empty default.
            Dim Setting As Func(Of String, String) = Function(Key) App.Ui(Main, Function() PublicRoutines.ReadSettingsFile(Key, "", 3, pblConfigFile))
            App.Click(Main, Main.mnuDonation)
            Dim Gift As Donate = App.WaitForm(Of Donate)()
            App.Click(Gift, Gift.cbtDonateNow)
            ' The donation page carries the license read from the settings.
            Browsed(App, "http://www.donations.example/donate.shtml?lic=" & Setting("License"))
            ' After donating, the main screen's donate button is hidden.
            Assert.False(App.Ui(Main, Function() Main.cbtDonate.Visible))
            App.Click(Main, Main.mnuIntro)
            Dim Welcome As Intro = App.WaitForm(Of Intro)()
            ' The link shows with the introduction, before the first tip: Prev goes back to it.
            For Tip As Integer = 1 To 20
                ' At most 20 Prev clicks, stopping as soon as the link shows.
                If App.Ui(Welcome, Function() Welcome.lblLink.Visible) Then Exit For
                App.Click(Welcome, Welcome.cbtPrevTip)
                ' App.Idle runs before the next check, so the click has taken effect.
                App.Idle(Welcome)
            Next
            App.MouseClick(Welcome, Welcome.lblLink)
            Browsed(App, "http://www.homeledger.example/support.shtml")
            App.Click(Welcome, Welcome.cbtContinue)
            App.WaitGone(Of Intro)()
            App.Click(Main, Main.mnuLicense)
            Dim Licence As LicenseEntry = App.WaitForm(Of LicenseEntry)()
            App.Click(Licence, Licence.cbtToWeb)
            ' The license page's URL is built from the code the dialog shows and the program's
            ' version setting.
            Browsed(App, "http://www.vendor-site.example/license.shtml?code=" & App.Text(Licence, Licence.lblVCode) & "&appvers=" & Setting("AppVers"))
        End Using
    End Sub

    <Fact>
    Public Sub UpgradeCheckNeedsLicence()
        If AppDriver.InParent() Then Return
        Using App As AppDriver = Budget.Open()
            Dim Main As MainScreen = App.WaitForm(Of MainScreen)()
            App.Click(Main, Main.mnuUpgrade)
            ' Without a license, Upgrade stops with a message.
            Assert.Contains("You must first purchase a license to upgrade", App.Ok())
        End Using
    End Sub

    Private Shared Function Stub(ByVal Name As String) As String
        Dim Value As String = Environment.GetEnvironmentVariable(Name)
        ' A missing or empty variable fails with a message naming it, rather than later with a
        ' null path or URL.
        If String.IsNullOrEmpty(Value) Then Throw New InvalidOperationException(Name & " is not set: source stubs/env.sh before the tests")
        Return Value
    End Function

    Private Shared Function OpenManager(ByVal App As AppDriver) As AcctManager
        Dim Main As MainScreen = App.WaitForm(Of MainScreen)()
        App.Click(Main, Main.mnuActMgr)
        Return App.WaitForm(Of AcctManager)()
    End Function

    ''' <summary>Selects the first account of a list, as a click on it does.</summary>
    Private Shared Sub Pick(ByVal App As AppDriver, ByVal Manager As AcctManager, ByVal List As DataGridView)
        ' All three lists are cleared first, so only one account is selected across them.
        ' CurrentCell is then set along with Selected.
        App.Activate(Manager)
        App.Ui(Manager, Sub()
                            For Each Grid As DataGridView In {Manager.dgvChecking, Manager.dgvCredit, Manager.dgvSpecial}
                                Grid.ClearSelection()
                            Next
                            List.CurrentCell = List(0, 0)
                            List(0, 0).Selected = True
                        End Sub)
    End Sub

    ''' <summary>Account Manager, New, a checking account's Add AutoSync.</summary>
    Private Shared Function NewAccountSync(ByVal App As AppDriver, ByVal Manager As AcctManager, ByVal Name As String) As AcctSync
        App.Click(Manager, Manager.cbtNewAcct)
        Dim NewAcct As AcctNew = App.WaitForm(Of AcctNew)()
        App.Type(NewAcct, NewAcct.txbAcctName, Name)
        ' The AutoSync button on the New Account form opens the AutoSync dialog that SyncSetup
        ' waits for.
        App.Click(NewAcct, NewAcct.cbtAutoSync)
        Return SyncSetup(App)
    End Function

    ''' <summary>The AutoSync settings once loaded (Load adds the account to the title).</summary>
    Private Shared Function SyncSetup(ByVal App As AppDriver) As AcctSync
        Dim Sync As AcctSync = App.WaitForm(Of AcctSync)()
        App.WaitUntil(Function() App.Text(Sync, Sync).Contains(" - "), "the AutoSync settings")
        Return Sync
    End Function

    ''' <summary>Account Manager, Change on the first account of a list, Add (or Edit) AutoSync with a bank from the list (none when Bank is -1); saved.</summary>
    Private Shared Sub SetUpSync(ByVal App As AppDriver, ByVal Manager As AcctManager, ByVal List As DataGridView, ByVal Account As String, ByVal Password As String, ByVal Bank As Integer)
        Pick(App, Manager, List)
        App.Click(Manager, Manager.cbtChangeAcct)
        Dim Change As AcctChange = App.WaitForm(Of AcctChange)()
        App.Click(Change, Change.cbtAutoSync)
        Dim Sync As AcctSync = SyncSetup(App)
        ' A Bank of -1 leaves the bank settings the account already has.
        If Bank >= 0 Then SelectBank(App, GetFI(App, Sync), Bank)
        FillSync(App, Sync, Account, Password)
        App.Click(Sync, Sync.cbtSave)
        Closed(App, Sync)
        App.Click(Change, Change.cbtSave)
        Closed(App, Change)
    End Sub

    Private Shared Sub FillSync(ByVal App As AppDriver, ByVal Sync As AcctSync, ByVal Account As String, ByVal Password As String)
        App.Ui(Sync, Sub()
                         ' Typed only when visible: checking accounts show a routing box, cards do
                         ' not.
                         If Sync.txbRouting.Visible Then Sync.txbRouting.Text = Routing
                         Sync.txbAccount.Text = Account
                         Sync.txbUser.Text = User
                         ' An empty password also ticks "no password", so the program asks for one
                         ' at sync time.
                         Sync.chbNoPsw.Checked = Password = ""
                         Sync.txbPassword.Text = Password
                         Sync.txbPassword2.Text = Password
                     End Sub)
    End Sub

    Private Shared Function GetFI(ByVal App As AppDriver, ByVal Sync As AcctSync) As OFXBankList
        App.Click(Sync, Sync.cbtGetFI)
        Dim Banks As OFXBankList = App.WaitForm(Of OFXBankList)()
        ' The list is filled after the form shows; the wait ends with at least one bank.
        App.WaitUntil(Function() App.Ui(Banks, Function() Banks.lsbBanks.Items.Count) > 0, "the bank list")
        Return Banks
    End Function

    Private Shared Sub SelectBank(ByVal App As AppDriver, ByVal Banks As OFXBankList, ByVal Index As Integer)
        ' The index is set directly, then Select applies it as a user would.
        App.Ui(Banks, Sub() Banks.lsbBanks.SelectedIndex = Index)
        App.Click(Banks, Banks.cbtSelect)
        Closed(App, Banks)
    End Sub

    Private Shared Function ChangePassword(ByVal App As AppDriver, ByVal Sync As AcctSync, ByVal OldPassword As String, ByVal NewPassword As String) As OFXNewPsw
        App.Click(Sync, Sync.cbtChangePsw)
        Dim Change As OFXNewPsw = App.WaitForm(Of OFXNewPsw)()
        App.Type(Change, Change.txbOldPsw, OldPassword)
        App.Type(Change, Change.txbNewPsw, NewPassword)
        App.Type(Change, Change.txbNewPsw2, NewPassword)
        App.Click(Change, Change.cbtSubmit)
        ' Returned so a caller can cancel the dialog when the bank refuses; on success it is not
        ' used.
        Return Change
    End Function

    Private Shared Sub StartAutoSync(ByVal App As AppDriver, ByVal Manager As AcctManager)
        App.Click(Manager, Manager.cbtSync)
        ' Answer clicks OK on the confirmation and returns its text.
        Assert.Contains("Automatically import transactions", App.Answer("OK"))
    End Sub

    Private Shared Function NextImport(ByVal App As AppDriver, ByVal Previous As Form) As UploadTransTemplate
        ' Excluding Previous keeps the import just posted, if still open, from being taken as the
        ' next one.
        Dim Grid As UploadTransTemplate = DirectCast(App.WaitFor(Function(f) TypeOf f Is UploadTransTemplate AndAlso f IsNot Previous, "the import of the next account"), UploadTransTemplate)
        ' Ready when rows are shown or, for an import with nothing new, when the upload button
        ' reads "Next".
        App.WaitUntil(Function() App.Ui(Grid, Function() Grid.dgvTemplate.Rows.Count > 0 Or Grid.cbtUpload.Text = "Next"), "the transactions to import")
        Return Grid
    End Function

    ''' <summary>Posts what the import shows; returns the message on the account's sync.</summary>
    Private Shared Function Upload(ByVal App As AppDriver, ByVal Grid As UploadTransTemplate) As String
        App.Click(Grid, Grid.cbtUpload)
        ' Ok closes the message that follows the upload and returns its text.
        Return App.Ok()
    End Function

    ''' <summary>Waits until the dialog's ShowDialog has returned (Mono then destroys its window): the code after it has run.</summary>
    Private Shared Sub Closed(ByVal App As AppDriver, ByVal Dialog As Form)
        ' Mono destroys a dialog's window when ShowDialog returns. A dialog without a handle has
        ' therefore returned, and the code after ShowDialog has run.
        App.WaitUntil(Function() Not Dialog.IsHandleCreated, Dialog.Name & " closed")
    End Sub

    ''' <summary>Waits until the stand-in browser was asked for this page.</summary>
    Private Shared Sub Browsed(ByVal App As AppDriver, ByVal Url As String)
        ' The log is read only once it exists. Contains compares whole lines, so the URL must
        ' match exactly.
        App.WaitUntil(Function() File.Exists(Stub("STUB_BROWSER_LOG")) AndAlso File.ReadAllLines(Stub("STUB_BROWSER_LOG")).Contains(Url), "the browser opened " & Url)
    End Sub

    ''' <summary>The first row of a query on the budget file, as text; Values are @p0, @p1, ...</summary>
    Private Shared Function Row(ByVal Sql As String, ByVal ParamArray Values() As Object) As String()
        ' A new connection to the program's budget file on each call.
        Using Db As New SqliteConnection("Data Source=" & Budget.FilePath)
            Db.Open()
            Using Reader As SqliteDataReader = Command(Db, Sql, Values).ExecuteReader
                ' Only the first row is read; callers query for a single row.
                Reader.Read()
                ' Invariant culture keeps numbers and booleans independent of the machine's
                ' locale, for example "3" for a count and "True" for a flag.
                Return Enumerable.Range(0, Reader.FieldCount).Select(Function(i) Convert.ToString(Reader.GetValue(i), Globalization.CultureInfo.InvariantCulture)).ToArray
            End Using
        End Using
    End Function

    Private Shared Sub Execute(ByVal Sql As String, ByVal ParamArray Values() As Object)
        Using Db As New SqliteConnection("Data Source=" & Budget.FilePath)
            Db.Open()
            Command(Db, Sql, Values).ExecuteNonQuery()
        End Using
    End Sub

    Private Shared Function Command(ByVal Db As SqliteConnection, ByVal Sql As String, ByVal Values() As Object) As SqliteCommand
        Dim Cmd As New SqliteCommand(Sql, Db)
        For i As Integer = 0 To Values.Length - 1
            ' Values are bound in order as @p0, @p1 and so on: Row(sql, "Loop Checking") binds @p0
            ' to "Loop Checking".
            Cmd.Parameters.AddWithValue("@p" & i, Values(i))
        Next
        Return Cmd
    End Function

End Class
