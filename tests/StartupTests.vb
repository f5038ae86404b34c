Imports TelleVia

''' <summary>Start-up screens: owner name, Intro, trial, licence entry, donation request; Help > Intro, About, Close All.</summary>
Public Class StartupTests

    ''' <summary>The machine settings file, named as the program names it, so its routines encode and decode it.</summary>
    Private Shared Function ConfigFile() As String
        ' Sets the shared path only while it is still Nothing, so the test and the program's own
        ' settings routines use the same file, and later calls reuse whatever path is already set.
        If PublicVariables.pblConfigFile Is Nothing Then PublicVariables.pblConfigFile = Path.Combine(AppDriver.AppConfigDir, "AppConfig.txt")
        Return PublicVariables.pblConfigFile
    End Function

    ''' <summary>Writes a machine setting through the program's own routine.</summary>
    Private Shared Sub SetSetting(ByVal Key As String, ByVal Value As String)
        ' The empty second argument and the 3 match the call in Setting, so a value written here
        ' is read back by Setting under the same key.
        PublicRoutines.UpdateSettingsFile(Key, "", Value, 3, False, ConfigFile())
    End Sub

    ''' <summary>
    ''' Reads a machine setting through the program's routine with the same arguments SetSetting
    ''' writes with; the tests compare the result with texts such as "TRUE" and "FALSE".
    ''' </summary>
    Private Shared Function Setting(ByVal Key As String) As String
        Return PublicRoutines.ReadSettingsFile(Key, "", 3, ConfigFile())
    End Function

    ''' <summary>Opens the kept budget from the password window the start shows.</summary>
    Private Shared Function LogIn(ByVal App As AppDriver) As MainScreen
        Dim Entry As PasswordEntry = App.WaitForm(Of PasswordEntry)()
        App.Type(Entry, Entry.txbPassword, Budget.Password)
        App.Click(Entry, Entry.cbtOK)
        Dim Main As MainScreen = App.WaitForm(Of MainScreen)()
        ' The main window's title ending with the budget name is taken as the sign that the
        ' password was accepted and the budget opened.
        App.WaitUntil(Function() App.Text(Main, Main).EndsWith(Budget.Name), "the budget opened")
        Return Main
    End Function

    <Fact>
    Public Sub FirstStartAsksOwnerThenIntroThenWizard()
        ' The test body runs only when InParent returns False; every Fact here opens with the same
        ' guard.
        If AppDriver.InParent() Then Return
        AppDriver.FreshInstall()
        ' The first start goes through RunChild with CloseOwnerName, which must return True; that
        ' start ends at the owner-name window, so FirstRun is still "TRUE" afterwards.
        Assert.True(AppDriver.RunChild(GetType(StartupTests), NameOf(CloseOwnerName)))
        Assert.Equal("TRUE", Setting("FirstRun"))
        Using App As New AppDriver
            Dim Info As GetUserInfo = App.WaitForm(Of GetUserInfo)()
            ' Continue with the name box still empty is refused with a message before the name is
            ' typed.
            App.Click(Info, Info.cbtContinue)
            Assert.Equal("You must enter the name of the application owner.", App.Ok())
            App.Type(Info, Info.txbName, Budget.Owner)
            App.Click(Info, Info.cbtContinue)
            Dim Welcome As Intro = App.WaitForm(Of Intro)()
            Dim Introduction As String = App.Text(Welcome, Welcome.lblHelp)
            App.Click(Welcome, Welcome.cbtNextTip)
            ' Next moves the help text to the first tip, and Previous must bring back exactly the
            ' introduction captured before it.
            App.WaitUntil(Function() App.Text(Welcome, Welcome.lblHelp).Contains("type-ahead"), "tip 1")
            App.Click(Welcome, Welcome.cbtPrevTip)
            App.WaitUntil(Function() App.Text(Welcome, Welcome.lblHelp) = Introduction, "the introduction again")
            App.Ui(Welcome, Sub() Welcome.chbDontShow.Checked = True)
            App.Click(Welcome, Welcome.cbtContinue)
            Budget.Wizard(App, Budget.Name, True)
            ' Answering "No" to the question that mentions reconciling lets the start go on to
            ' BeginPrompt, after which the three settings are read.
            Assert.Contains("reconcile", App.Answer("No"))
            App.WaitForm(Of BeginPrompt)()
            Assert.Equal(Budget.Owner, Setting("UserName"))
            Assert.Equal("FALSE", Setting("ShowIntro"))
            Assert.Equal("FALSE", Setting("FirstRun"))
        End Using
    End Sub

    ''' <summary>First start, closing the owner-name window: the program ends.</summary>
    Public Sub CloseOwnerName()
        Using App As New AppDriver
            Dim Info As GetUserInfo = App.WaitForm(Of GetUserInfo)()
            ' The window is closed through Post rather than a button, and WaitEnd then waits for
            ' the program to end.
            App.Post(Info, Sub() Info.Close())
            App.WaitEnd()
        End Using
    End Sub

    <Fact>
    Public Sub TrialShowsDaysLeftThenExpires()
        If AppDriver.InParent() Then Return
        Budget.Restore()
        ' 40 days since InitDate is past the 30 days of the "30-day Trial" licence, so the child
        ' start shows the expired trial; 20 days leaves 30 − 20 = 10, the count the next start
        ' must show.
        SetSetting("InitDate", Today.AddDays(-40).ToString)
        Assert.True(AppDriver.RunChild(GetType(StartupTests), NameOf(CloseExpiredTrial)))
        SetSetting("InitDate", Today.AddDays(-20).ToString)
        Using App As New AppDriver
            Dim Trial As TrialOrRegister = App.WaitForm(Of TrialOrRegister)()
            Assert.StartsWith("There are 10 days left in your trial period", App.Text(Trial, Trial.lblDaysLeft))
            App.Click(Trial, Trial.cbtRegister)
            Dim Entry As LicenseEntry = App.WaitForm(Of LicenseEntry)()
            App.Click(Entry, Entry.cbtCancel)
            App.WaitGone(Of LicenseEntry)()
            ' Cancelling licence entry leaves the trial as it was, so Continue is still enabled
            ' and leads to the password window.
            Assert.True(App.Ui(Trial, Function() Trial.cbtContinue.Enabled))
            App.Click(Trial, Trial.cbtContinue)
            LogIn(App)
        End Using
    End Sub

    ''' <summary>Start with the trial begun 40 days ago: expired, no Continue; closing the window ends the program.</summary>
    Public Sub CloseExpiredTrial()
        Using App As New AppDriver
            Dim Trial As TrialOrRegister = App.WaitForm(Of TrialOrRegister)()
            Assert.StartsWith("Your trial period has expired.", App.Text(Trial, Trial.lblDaysLeft))
            ' With the trial expired, Continue is disabled, so closing the window is the only way
            ' out checked, and the program must then end.
            Assert.False(App.Ui(Trial, Function() Trial.cbtContinue.Enabled))
            App.Post(Trial, Sub() Trial.Close())
            App.WaitEnd()
        End Using
    End Sub

    <Fact>
    Public Sub LicenseEntryRefusesMalformedAndInvalidKeys()
        If AppDriver.InParent() Then Return
        Using App As AppDriver = Budget.Open()
            Dim Main As MainScreen = App.WaitForm(Of MainScreen)()
            App.Click(Main, Main.mnuLicense)
            Dim Entry As LicenseEntry = App.WaitForm(Of LicenseEntry)()
            ' The validation code in the machine settings is the one the licence window shows; it
            ' is reused below as the registration key.
            Dim Code As String = Setting("ValCode")
            Assert.Equal(Code, App.Text(Entry, Entry.lblVCode))
            Dim EntryBoxes As TextBox() = {Entry.txbNum1, Entry.txbNum2, Entry.txbNum3, Entry.txbNum4}
            ' The first block has four characters, not five, so the format check refuses it before
            ' any validity check.
            EnterKey(App, Entry, EntryBoxes, "0000-00000-00000-00000")
            App.Click(Entry, Entry.cbtEnter)
            Assert.Equal("You must enter 5 characters in each block", App.Ok())
            ' Well formed and obviously invalid: all zeros.
            EnterKey(App, Entry, EntryBoxes, "00000-00000-00000-00000")
            App.Click(Entry, Entry.cbtEnter)
            Assert.Equal("Invalid license number", App.Ok())

            App.Click(Entry, Entry.cbtCopyLicense)
            Dim CarryOver As LicenseCarryOver = App.WaitForm(Of LicenseCarryOver)()
            Dim CarryBoxes As TextBox() = {CarryOver.txbNum1, CarryOver.txbNum2, CarryOver.txbNum3, CarryOver.txbNum4}
            ' Letters in the registration key are refused with the numeric message; the validation
            ' code gets past that check and reaches the licence-and-key check instead.
            App.Type(CarryOver, CarryOver.txbRegKey, "code")
            EnterKey(App, CarryOver, CarryBoxes, "00000-00000-00000-00000")
            App.Click(CarryOver, CarryOver.cbtEnter)
            Assert.Equal("The registration key must be a numeric value.", App.Ok())
            App.Type(CarryOver, CarryOver.txbRegKey, Code)
            App.Click(CarryOver, CarryOver.cbtEnter)
            Assert.Equal("Invalid license or registration key", App.Ok())
            App.Click(CarryOver, CarryOver.cbtCancel)
            App.WaitGone(Of LicenseCarryOver)()
            App.Click(Entry, Entry.cbtCancel)
            App.WaitGone(Of LicenseEntry)()
            ' After every refused key, Seal stays "FALSE", the licence stays the trial and the
            ' validation code is unchanged.
            Assert.Equal("FALSE", Setting("Seal"))
            Assert.Equal("30-day Trial", Setting("License"))
            Assert.Equal(Code, Setting("ValCode"))
        End Using
    End Sub

    Private Shared Sub EnterKey(ByVal App As AppDriver, ByVal Form As Form, ByVal Boxes As TextBox(), ByVal Key As String)
        ' Zip pairs each dash-separated block with the box at the same position and stops at the
        ' shorter sequence, so a key with a different number of blocks fills only as many boxes as
        ' both have.
        For Each Block In Key.Split("-"c).Zip(Boxes, Function(Text, Box) New With {Text, Box})
            App.Type(Form, Block.Box, Block.Text)
        Next
    End Sub

    <Fact>
    Public Sub DonationRequestAtStartAndAlreadyDonated()
        If AppDriver.InParent() Then Return
        Budget.Restore()
        ' A request date 40 days back makes the child start show Donate first; RunChild must
        ' return False here, unlike the trial and first-start runs that expect True.
        SetSetting("DonationAsked", Today.AddDays(-40).ToString)
        Assert.False(AppDriver.RunChild(GetType(StartupTests), NameOf(DeclineDonationAtStart)))
        Assert.Equal("FALSE", Setting("AskDonation"))
        ' The request date passes again; "don't ask" holds.
        SetSetting("DonationAsked", Today.AddDays(-40).ToString)
        Using App As New AppDriver
            App.WaitForm(Of PasswordEntry)()
            Assert.False(App.IsOpen(Of Donate)())
            Dim Main As MainScreen = LogIn(App)
            Assert.True(App.Ui(Main, Function() Main.cbtDonate.Visible))
            App.Click(Main, Main.cbtDonate)
            Dim Request As Donate = App.WaitForm(Of Donate)()
            App.Click(Request, Request.cbtAlready)
            App.WaitGone(Of Donate)()
            ' "Already" must hide both Donate controls and record Donated as "TRUE".
            Assert.False(App.Ui(Main, Function() Main.cbtDonate.Visible OrElse Main.tsbDonate.Visible))
            Assert.Equal("TRUE", Setting("Donated"))
        End Using
    End Sub

    ''' <summary>Start after the request date: Donate shows before the budget opens; "No" (don't ask) closes it.</summary>
    Public Sub DeclineDonationAtStart()
        Using App As New AppDriver
            Dim Request As Donate = App.WaitForm(Of Donate)()
            ' Donate comes first: the password window must not be open while the request is shown.
            Assert.False(App.IsOpen(Of PasswordEntry)())
            App.Click(Request, Request.cbtNo)
            App.WaitForm(Of PasswordEntry)()
        End Using
    End Sub

    <Fact>
    Public Sub HelpIntroAboutAndCloseAllKeepsAlerts()
        If AppDriver.InParent() Then Return
        Budget.Restore()
        ' Writes a low-balance alert of 2000 on Main Checking straight into the budget file before
        ' the program starts, so the AcctAlerts window that the test waits for follows LogIn;
        ' Close All must leave it open.
        Using Db As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & Budget.FilePath)
            Db.Open()
            Using Cmd As New Mono.Data.Sqlite.SqliteCommand("UPDATE Accounts SET LowBal_Alert = 1, LowBal = 2000 WHERE Name = 'Main Checking'", Db)
                Cmd.ExecuteNonQuery()
            End Using
        End Using
        Using App As New AppDriver
            Dim Main As MainScreen = LogIn(App)
            App.WaitForm(Of AcctAlerts)()

            App.Click(Main, Main.mnuIntro)
            Dim Welcome As Intro = App.WaitForm(Of Intro)()
            ' The kept budget's Intro has "don't show" ticked; unticking it and continuing must
            ' set ShowIntro back to "TRUE".
            Assert.True(App.Ui(Welcome, Function() Welcome.chbDontShow.Checked))
            App.Ui(Welcome, Sub() Welcome.chbDontShow.Checked = False)
            App.Click(Welcome, Welcome.cbtContinue)
            App.WaitUntil(Function() Setting("ShowIntro") = "TRUE", "Intro shown at start again")

            App.Click(Main, Main.mnuAbout)
            Dim Info As About = App.WaitForm(Of About)()
            ' Each of the code's lines on a line of its own.
            Dim Lines As String() = App.Ui(Info, Function() Info.rtbInfo.Lines)
            Assert.EndsWith("(personal budgeting software)", Lines(0))
            Assert.Equal({"", "Version 2.2.7", "", "Copyright"}, {Lines(1), Lines(2), Lines(3), Lines(4).Substring(0, 9)})
            Assert.StartsWith("Personal budgeting", Lines(6))
            Assert.Equal({Budget.Owner, "Registration Key:  " & Setting("ValCode"), "License #:  30-day Trial"}, App.Ui(Info, Function() Info.rtbLicense.Lines))
            App.Click(Info, Info.cbtReadMe)
            Dim ReadMe As HelpView = DirectCast(App.WaitFor(Function(f) f.Text = "Read Me", "Read Me"), HelpView)
            Assert.Contains("Read Me", App.Text(ReadMe, ReadMe.rtbDocView))

            App.Click(Main, Main.mnuCloseAll)
            ' Close All must close About and the Read Me view, yet the account alert window stays
            ' open.
            App.WaitGone(Function(f) TypeOf f Is About OrElse TypeOf f Is HelpView, "About and Read Me")
            Assert.True(App.IsOpen(Of AcctAlerts)())
        End Using
    End Sub

End Class
