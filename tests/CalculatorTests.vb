Imports TelleVia

''' <summary>The calculator: Tools > Calculator, the Post Transaction button and F8 in the reconciliation's cash box.</summary>
Public Class CalculatorTests

    <Fact>
    Public Sub MenuCalculatorAppliesEachOperatorToTheRunningResult()
        ' When InParent reports true the test returns at once without opening the app; every test
        ' here starts with this guard.
        If AppDriver.InParent() Then Return
        Using App As AppDriver = ReconTests.OpenBudget()
            Dim Calc As Calculator = OpenFromMenu(App)
            ' Reading left to right with no operator precedence, 12.5+7.25 gives 19.75 and *2
            ' gives 39.5, not 27. Menu-opened calculators hide the CalcCapture (OK) button.
            Assert.False(App.Ui(Calc, Function() Calc.CalcCapture.Visible))
            Keys(App, Calc, "12.5+7.25*2=")
            Assert.Equal("39.5", App.Text(Calc, Calc.txbDisplay))
            ' The result goes on as the next running result.
            Keys(App, Calc, "-0.5=")
            ' The running total 39.5 minus 0.5 gives 39.
            Assert.Equal("39", App.Text(Calc, Calc.txbDisplay))
        End Using
    End Sub

    <Fact>
    Public Sub DivisionByZeroShowsAnErrorInTheDisplay()
        If AppDriver.InParent() Then Return
        Using App As AppDriver = ReconTests.OpenBudget()
            Dim Calc As Calculator = OpenFromMenu(App)
            Keys(App, Calc, "5/0=")
            ' The error text replaces the number in the display instead of an exception being
            ' raised.
            Assert.Equal("Error: division by 0", App.Text(Calc, Calc.txbDisplay))
            ' Operators are ignored until a digit or Clear starts over.
            Keys(App, Calc, "+7")
            ' The "+" after the error is dropped, so 7 starts a fresh entry rather than adding to
            ' anything.
            Assert.Equal("7", App.Text(Calc, Calc.txbDisplay))
            Keys(App, Calc, "*3=")
            ' 7*3 gives 21, which shows that nothing from before the error is carried into the
            ' result.
            Assert.Equal("21", App.Text(Calc, Calc.txbDisplay))
        End Using
    End Sub

    <Fact>
    Public Sub SecondMenuCalculatorBringsTheOpenOneForward()
        If AppDriver.InParent() Then Return
        Using App As AppDriver = ReconTests.OpenBudget()
            Dim Calc As Calculator = OpenFromMenu(App)
            Keys(App, Calc, "42")
            Dim Main As MainScreen = App.WaitForm(Of MainScreen)()
            ' Opening the Budget Manager puts another child window above the calculator, so the
            ' next menu click must bring it back to the front.
            App.Click(Main, Main.mnuBudMgr)
            App.WaitForm(Of BudgetManager)()
            App.Ui(Calc, Sub() Calc.WindowState = FormWindowState.Minimized)
            App.Click(Main, Main.mnuCalculator)
            ' The second menu click must restore the minimized calculator instead of leaving it
            ' minimized.
            App.WaitUntil(Function() App.Ui(Calc, Function() Calc.WindowState = FormWindowState.Normal), "the calculator restored")
            ' Only one Calculator child may exist after the second menu click.
            Assert.Single(App.Ui(Main, Function() Main.MdiChildren.OfType(Of Calculator).ToList))
            ' Child index 0 in the parent's control collection is the front of the z-order, so the
            ' calculator must now be on top.
            Assert.Equal(0, App.Ui(Main, Function() Calc.Parent.Controls.GetChildIndex(Calc)))
            ' The "42" typed earlier is still shown, so the same instance was reused, not a new
            ' one.
            Assert.Equal("42", App.Text(Calc, Calc.txbDisplay))
        End Using
    End Sub

    <Fact>
    Public Sub PostTransactionCalculatorOkFillsAmountCancelAndCloseLeaveIt()
        If AppDriver.InParent() Then Return
        Using App As AppDriver = ReconTests.OpenBudget()
            Dim Main As MainScreen = App.WaitForm(Of MainScreen)()
            Dim Post As TransPost = TransactionTests.OpenPost(App, Main)
            ' The amount typed here is overwritten by OK rather than fed into the calculator or
            ' added to.
            App.Type(Post, Post.txbAmount, "12")
            App.Click(Post, Post.cbtCalculator)
            Dim Calc As Calculator = OpenedCalculator(App)
            ' Opened from Post Transaction, the calculator shows its CalcCapture (OK) button,
            ' unlike the menu case.
            Assert.True(App.Ui(Calc, Function() Calc.CalcCapture.Visible))
            ' OK works out the pending multiplication first.
            Keys(App, Calc, "19.99*3")
            App.Click(Calc, Calc.CalcCapture)
            App.WaitGone(Of Calculator)()
            ' 19.99*3 = 59.97 lands in the Amount box formatted as currency.
            App.WaitUntil(Function() App.Text(Post, Post.txbAmount) = "$59.97", "the result in the Amount box")
            App.Click(Post, Post.cbtCalculator)
            Calc = OpenedCalculator(App)
            Keys(App, Calc, "5")
            App.Click(Calc, Calc.cbtCancel)
            App.WaitGone(Of Calculator)()
            ' Cancel discards the 5 entered and leaves the earlier amount untouched.
            Assert.Equal("$59.97", App.Text(Post, Post.txbAmount))
            App.Click(Post, Post.cbtCalculator)
            Calc = OpenedCalculator(App)
            Keys(App, Calc, "5")
            ' Closing the form directly must behave like Cancel.
            App.Ui(Calc, Sub() Calc.Close())
            App.WaitGone(Of Calculator)()
            Assert.Equal("$59.97", App.Text(Post, Post.txbAmount))
        End Using
    End Sub

    <Fact>
    Public Sub F8InReconciliationCashBoxPutsTheResultThere()
        If AppDriver.InParent() Then Return
        Using App As AppDriver = ReconTests.OpenBudget()
            Dim Main As MainScreen = App.WaitForm(Of MainScreen)()
            Dim Entry As ReconEntry = ReconTests.OpenEntry(App, Main)
            App.Ui(Entry, Sub() Entry.txbCash.Focus())
            App.Key(Entry, "F8")
            Dim Calc As Calculator = OpenedCalculator(App)
            Keys(App, Calc, "19.99*3")
            App.Click(Calc, Calc.CalcCapture)
            App.WaitGone(Of Calculator)()
            ' The cash box receives the plain number with no currency sign, unlike the Amount box
            ' on Post Transaction.
            App.WaitUntil(Function() App.Text(Entry, Entry.txbCash) = "59.97", "the result in the cash box")
        End Using
    End Sub

    <Fact>
    Public Sub TypedDigitsAndOperatorsWorkAsTheButtons()
        If AppDriver.InParent() Then Return
        Using App As AppDriver = ReconTests.OpenBudget()
            Dim Calc As Calculator = OpenFromMenu(App)
            ' The user clicks into the calculator, then types. The form previews the keys (KeyPreview): characters go
            ' to its KeyPress handler.
            App.MouseClick(Calc, Calc.txbDisplay)
            ' Comma and period both act as the decimal point, "x" multiplies, and KP_Add adds, so
            ' the sequence reads 12,5 + 7.25 x 2 = and gives 39.5 like the button test.
            For Each Key As String In {"1", "2", "comma", "5", "KP_Add", "7", "period", "2", "5", "x", "2", "equal"}
                App.Key(Calc, Key)
            Next
            Assert.Equal("39.5", App.Text(Calc, Calc.txbDisplay))
            ' Typing "c" clears the display back to "0".
            App.Key(Calc, "c")
            App.WaitUntil(Function() App.Text(Calc, Calc.txbDisplay) = "0", "the display cleared")
        End Using
    End Sub

    ''' <summary>Tools > Calculator: the calculator as a window of the main window.</summary>
    Private Shared Function OpenFromMenu(ByVal App As AppDriver) As Calculator
        Dim Main As MainScreen = App.WaitForm(Of MainScreen)()
        App.Click(Main, Main.mnuCalculator)
        Dim Calc As Calculator = OpenedCalculator(App)
        ' A menu-opened calculator must be an MDI child of the main window.
        Assert.Same(Main, App.Ui(Calc, Function() Calc.MdiParent))
        Return Calc
    End Function

    Private Shared Function OpenedCalculator(ByVal App As AppDriver) As Calculator
        Return App.Loaded(Of Calculator)()
    End Function

    ''' <summary>Clicks the calculator's buttons for each character: digits, ".", + - * /, =.</summary>
    Private Shared Sub Keys(ByVal App As AppDriver, ByVal Calc As Calculator, ByVal Sequence As String)
        For Each Key As Char In Sequence
            ' Each button is looked up through App.Ui instead of being read directly from the test
            ' code.
            Dim Target As Button = App.Ui(Calc, Function()
                                                    Select Case Key
                                                        Case "."c : Return Calc.cbtPoint
                                                        Case "+"c : Return Calc.cbtAdd
                                                        Case "-"c : Return Calc.cbtSubtract
                                                        Case "*"c : Return Calc.cbtMultiply
                                                        Case "/"c : Return Calc.cbtDivide
                                                        Case "="c : Return Calc.cbtEquals
                                                        ' Any other character is looked up as a control
                                                        ' named "cbtDigit" plus that character, so the
                                                        ' sequence should hold only digits besides the
                                                        ' listed symbols.
                                                        Case Else : Return CType(Calc.Controls("cbtDigit" & Key), Button)
                                                    End Select
                                                End Function)
            App.Click(Calc, Target)
            ' Waiting on Idle after each click lets one press finish before the next character is
            ' clicked.
            App.Idle(Calc)
        Next
    End Sub

End Class
