Imports TelleVia

''' <summary>Transactions > Import: tab-separated text, QIF and OFX files into checking, on the budget made by the program itself.</summary>
Public Class ImportTests

    ' Three transactions: two expenses with the bank's numbers, and income without one.
    Private Shared ReadOnly Day1 As Date = Today.AddDays(-3), Day2 As Date = Today.AddDays(-2), Day3 As Date = Today.AddDays(-1)

    Private Shared Function WriteFile(ByVal Name As String, ByVal ParamArray Lines() As String) As String
        Dim FilePath As String = Path.Combine(AppDriver.WorkDir, Name)
        ' Lines are ended with CRLF, the last one included.
        File.WriteAllText(FilePath, String.Join(vbCrLf, Lines) & vbCrLf)
        Return FilePath
    End Function

    Private Shared Function TextLine(ByVal Day As Date, ByVal Tracking As String, ByVal Description As String, ByVal Amount As String) As String
        ' One tab-separated row: the date as M/d/yyyy, the tracking number (empty for income), the
        ' description, and a signed amount.
        Return Day.ToString("M/d/yyyy") & vbTab & Tracking & vbTab & Description & vbTab & Amount
    End Function

    ''' <summary>Opens an import from the menu, names the file in its path box, and returns the import grid.</summary>
    Private Shared Function Import(ByVal App As AppDriver, ByVal Main As MainScreen, ByVal Menu As ToolStripItem, ByVal FilePath As String, Optional ByVal Labels As Boolean = False) As UploadTransTemplate
        App.Click(Main, Menu)
        ' Text imports open UploadTXT and QIF or OFX imports open UploadOFX_QIF. Both have a
        ' checking-account combo, a path box and an Upload button.
        Dim Chooser As Form = App.Loaded(Of Form)(Function(f) TypeOf f Is UploadTXT OrElse TypeOf f Is UploadOFX_QIF)
        If TypeOf Chooser Is UploadTXT Then
            Dim Txt As UploadTXT = DirectCast(Chooser, UploadTXT)
            Assert.StartsWith("Main Checking", App.Text(Txt, Txt.cmbAccounts))
            Assert.NotNull(App.Ui(Txt, Function() Txt.pcbTemplate.Image))
            ' With the box ticked, the first line is read as column labels and not as a
            ' transaction.
            App.Ui(Txt, Sub() Txt.chbLabelRow.Checked = Labels)
            App.Type(Txt, Txt.txbFilePath, FilePath)
            App.Click(Txt, Txt.cbtUpload)
        Else
            Dim Ofx As UploadOFX_QIF = DirectCast(Chooser, UploadOFX_QIF)
            Assert.StartsWith("Main Checking", App.Text(Ofx, Ofx.cmbAccounts))
            App.Type(Ofx, Ofx.txbFilePath, FilePath)
            App.Click(Ofx, Ofx.cbtUpload)
        End If
        Dim Grid As UploadTransTemplate = App.Loaded(Of UploadTransTemplate)()
        ' The grid is activated before its cells are clicked or keys are sent to it.
        App.Activate(Grid)
        Return Grid
    End Function

    Private Shared Function Column(ByVal App As AppDriver, ByVal Grid As UploadTransTemplate, ByVal Col As DataGridViewColumn) As String()
        ' FormattedValue gives the text as shown, for example "($20.00)" for -20, or "True" for a
        ' ticked Skip.
        Return App.Ui(Grid, Function() Grid.dgvTemplate.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(Col.Index).FormattedValue)).ToArray)
    End Function

    ''' <summary>
    ''' Gives the two expenses (rows 1 and 3) their categories in the grid, imports, and checks the
    ''' checking account, categories and main-window totals.
    ''' </summary>
    Private Shared Sub Post(ByVal App As AppDriver, ByVal Main As MainScreen, ByVal Grid As UploadTransTemplate)
        ' The grid keeps the file's order and sets the type from the amount's sign.
        Assert.Equal({"Grocer", "Paycheck", "Cinema"}, Column(App, Grid, Grid.colDescription))
        Assert.Equal({"Expense", "Income", "Expense"}, Column(App, Grid, Grid.colType))
        ' Rows are counted from 0 here, so 0 and 2 are the two expenses. The income is given no
        ' category.
        For Each Entry In {New With {.Row = 0, .Category = "Groceries"}, New With {.Row = 2, .Category = "Fun"}}
            Choose(App, Grid, Grid.colCategory, Entry.Row, Entry.Category)
        Next
        App.Click(Grid, Grid.cbtUpload)
        Assert.Equal("Import complete", App.Ok())
        App.WaitGone(Of UploadTransTemplate)()
        App.WaitFor(Function(f) f Is Main AndAlso App.Forms.Count = 1, "the import form closed")
        ' Checking gains 464.50, from -20 + 500 - 15.50.
        Assert.Equal(Budget.Checking1 - 20D + 500D - 15.5D, TransactionTests.Db(TransactionTests.ActSum, "Main Checking"))
        ' Each category sum comes back as a positive amount.
        Assert.Equal({20D, 15.5D}, {"Groceries", "Fun"}.Select(Function(c) TransactionTests.Db(TransactionTests.CatSum, c)))
        ' $4,000.00 + 464.50 = $4,464.50 for checking. The budget's 450 falls by 20 + 15.50 to
        ' $414.50. Credit is unchanged.
        Assert.Equal("$4,464.50 $300.00 $414.50", TransactionTests.Totals(App, Main))
    End Sub

    ''' <summary>Chooses an item in a list cell as the user does: into the cell (it opens its list), choose, leave the cell.</summary>
    Private Shared Sub Choose(ByVal App As AppDriver, ByVal Grid As UploadTransTemplate, ByVal Col As DataGridViewColumn, ByVal Row As Integer, ByVal Item As String)
        App.Ui(Grid, Sub()
                         Grid.dgvTemplate.CurrentCell = Grid.dgvTemplate(Col.Index, Row)
                         ' Entering edit mode makes the list cell show its ComboBox. EndEdit then
                         ' commits the choice to the cell.
                         Grid.dgvTemplate.BeginEdit(False)
                         DirectCast(Grid.dgvTemplate.EditingControl, ComboBox).SelectedItem = Item
                         Grid.dgvTemplate.EndEdit()
                     End Sub)
    End Sub

    ''' <summary>The same file again: the numbered expenses are dropped, the income is kept but marked Skip.</summary>
    Private Shared Sub Again(ByVal App As AppDriver, ByVal Main As MainScreen, ByVal Menu As ToolStripItem, ByVal FilePath As String, Optional ByVal Labels As Boolean = False)
        Dim Grid As UploadTransTemplate = Import(App, Main, Menu, FilePath, Labels)
        ' The duplicate warning appears before the grid can be inspected.
        Dim Message As String = App.Ok()
        Assert.StartsWith("Some of the imported transactions may be duplicates", Message)
        Assert.Contains("definitely duplicates", Message)
        ' The two expenses match earlier imports by their bank numbers and are dropped. The income
        ' has no number, so it stays and is only marked Skip.
        Assert.Equal({"Paycheck"}, Column(App, Grid, Grid.colDescription))
        Assert.Equal({"True"}, Column(App, Grid, Grid.colSkip))
    End Sub

    <Fact>
    Public Sub ImportTextFileWithAndWithoutLabelsRow()
        If AppDriver.InParent() Then Return
        Using App As AppDriver = Budget.Open()
            Dim Main As MainScreen = App.WaitForm(Of MainScreen)()
            Dim Lines As String() = {TextLine(Day1, "101", "Grocer", "-20.00"), TextLine(Day2, "", "Paycheck", "500.00"), TextLine(Day3, "102", "Cinema", "-15.50")}
            Post(App, Main, Import(App, Main, Main.mnuTXT, WriteFile("bank.txt", Lines)))
            ' The same three rows under a label row. Labels = True below tells the import to skip
            ' that row.
            Dim Labelled As String = WriteFile("labelled.txt", {"Date" & vbTab & "Tracking" & vbTab & "Description" & vbTab & "Amount"}.Concat(Lines).ToArray)
            Again(App, Main, Main.mnuTXT, Labelled, True)
        End Using
    End Sub

    <Fact>
    Public Sub RowTickedSkipIsLeftOut()
        If AppDriver.InParent() Then Return
        Using App As AppDriver = Budget.Open()
            Dim Main As MainScreen = App.WaitForm(Of MainScreen)()
            Dim Grid As UploadTransTemplate = Import(App, Main, Main.mnuTXT, WriteFile("skip.txt", TextLine(Day1, "101", "Grocer", "-20.00"), TextLine(Day2, "", "Paycheck", "500.00")))
            ' Skip ticked on the expense with the mouse, then on to another row's cell.
            ClickCell(App, Grid, Grid.colSkip, 0)
            ' Clicking a cell in another row commits the checkbox edit, so the column reads "True"
            ' afterwards.
            ClickCell(App, Grid, Grid.colDescription, 1)
            Assert.Equal({"True", "False"}, Column(App, Grid, Grid.colSkip))
            App.Click(Grid, Grid.cbtUpload)
            Assert.Equal("Import complete", App.Ok())
            App.WaitGone(Of UploadTransTemplate)()
            ' Only the 500 income was posted.
            Assert.Equal(Budget.Checking1 + 500D, TransactionTests.Db(TransactionTests.ActSum, "Main Checking"))
        End Using
    End Sub

    Private Shared Sub ClickCell(ByVal App As AppDriver, ByVal Grid As UploadTransTemplate, ByVal Col As DataGridViewColumn, ByVal Row As Integer)
        App.ClickCell(Grid, Grid.dgvTemplate, Col.Index, Row)
    End Sub

    <Fact>
    Public Sub AmountCellsKeepTheirValueAndTakeTypedNumbers()
        If AppDriver.InParent() Then Return
        Using App As AppDriver = Budget.Open()
            Dim Main As MainScreen = App.WaitForm(Of MainScreen)()
            Dim Grid As UploadTransTemplate = Import(App, Main, Main.mnuTXT, WriteFile("amounts.txt", TextLine(Day1, "101", "Grocer", "-20.00"), TextLine(Day2, "", "Paycheck", "500.00")))
            ' Into the expense's amount and out with the mouse, nothing typed: no message, and the click moved on.
            ClickCell(App, Grid, Grid.colAmount, 0)
            ClickCell(App, Grid, Grid.colDescription, 1)
            ' Leaving the amount cell with nothing typed shows no message, and the click moves the
            ' current cell on.
            Assert.Equal(Grid.colDescription.Index, App.Ui(Grid, Function() Grid.dgvTemplate.CurrentCell.ColumnIndex))
            ' A new amount typed into the income's cell.
            ClickCell(App, Grid, Grid.colAmount, 1)
            For Each C As String In {"4", "5", "0"}
                App.Key(Grid, C)
            Next
            ClickCell(App, Grid, Grid.colDescription, 0)
            ' The typed 450 replaces the income's 500. The expense keeps -20.
            Assert.Equal({"($20.00)", "$450.00"}, Column(App, Grid, Grid.colAmount))
            ' A word typed into an amount gets the program's message; Escape takes back what was typed.
            ClickCell(App, Grid, Grid.colAmount, 0)
            App.Key(Grid, "x")
            ClickCell(App, Grid, Grid.colDescription, 1)
            ' The word is refused when the cell is left, and the current cell stays the amount.
            Assert.StartsWith("You must enter a numeric value.", App.Ok())
            ' Escape reverts the cell to its -20, so the next move out of the cell passes.
            App.Key(Grid, "Escape")
            ClickCell(App, Grid, Grid.colDescription, 1)
            App.Click(Grid, Grid.cbtUpload)
            Assert.Equal("Import complete", App.Ok())
            App.WaitGone(Of UploadTransTemplate)()
            ' The edited 450 is posted in place of 500.
            Assert.Equal(Budget.Checking1 - 20D + 450D, TransactionTests.Db(TransactionTests.ActSum, "Main Checking"))
        End Using
    End Sub

    <Fact>
    Public Sub ImportQifFile()
        If AppDriver.InParent() Then Return
        Using App As AppDriver = Budget.Open()
            Dim Main As MainScreen = App.WaitForm(Of MainScreen)()
            ' QIF records: D is the date, T the amount, P the payee and N the number, and ^ ends a
            ' record. The income has no N line, like the text file's empty tracking number.
            Dim FilePath As String = WriteFile("bank.qif", "!Type:Bank",
                "D" & Day1.ToString("M/d/yyyy"), "T-20.00", "PGrocer", "N101", "^", "",
                "D" & Day2.ToString("M/d/yyyy"), "T500.00", "PPaycheck", "^",
                "D" & Day3.ToString("M/d/yyyy"), "T-15.50", "PCinema", "N102", "^")
            Post(App, Main, Import(App, Main, Main.mnuQIF, FilePath))
            Again(App, Main, Main.mnuQIF, FilePath)
        End Using
    End Sub

    ''' <summary>A negative amount made Income in the grid is an income reversal: posted once the question is answered Yes.</summary>
    <Fact>
    Public Sub NegativeIncomeIsPostedOnceConfirmed()
        If AppDriver.InParent() Then Return
        Using App As AppDriver = Budget.Open()
            Dim Main As MainScreen = App.WaitForm(Of MainScreen)()
            Dim Grid As UploadTransTemplate = Import(App, Main, Main.mnuQIF, WriteFile("reversal.qif", "!Type:Bank", "D" & Day1.ToString("M/d/yyyy"), "T-500.00", "PPaycheck reversal", "^"))
            ' Setting Income on a negative amount leads to the question that Upload asks.
            Choose(App, Grid, Grid.colType, 0, "Income")
            App.Click(Grid, Grid.cbtUpload)
            Assert.StartsWith("Are you sure you want to post negative incomes", App.Answer("Yes"))
            Assert.Equal("Import complete", App.Ok())
            App.WaitGone(Of UploadTransTemplate)()
            ' The reversal takes 500 off checking.
            Assert.Equal(Budget.Checking1 - 500D, TransactionTests.Db(TransactionTests.ActSum, "Main Checking"))
        End Using
    End Sub

    Private Shared Function OfxEntry(ByVal Day As Date, ByVal Amount As String, ByVal Name As String, ByVal FitID As String) As String
        ' The tags are written SGML style without closing tags for the values, and the posting
        ' date gets a noon time and a GMT zone. FITID is left out when empty, so the income has no
        ' bank number.
        Return "<STMTTRN><TRNTYPE>OTHER<DTPOSTED>" & Day.ToString("yyyyMMdd") & "120000[0:GMT]<TRNAMT>" & Amount & If(FitID = "", "", "<FITID>" & FitID) & "<NAME>" & Name & "</STMTTRN>"
    End Function

    <Fact>
    Public Sub ImportOfxFile()
        If AppDriver.InParent() Then Return
        Using App As AppDriver = Budget.Open()
            Dim Main As MainScreen = App.WaitForm(Of MainScreen)()
            Dim FilePath As String = WriteFile("bank.ofx", "OFXHEADER:100", "DATA:OFXSGML", "VERSION:102", "",
                "<OFX><SIGNONMSGSRSV1><SONRS><STATUS><CODE>0<SEVERITY>INFO</STATUS><FI><ORG>Bank<FID>1234</FI></SONRS></SIGNONMSGSRSV1>",
                "<BANKMSGSRSV1><STMTTRNRS><TRNUID>1<STMTRS><CURDEF>USD<BANKACCTFROM><BANKID>111<ACCTID>5555<ACCTTYPE>CHECKING</BANKACCTFROM><BANKTRANLIST>",
                OfxEntry(Day1, "-20.00", "Grocer", "A1"), OfxEntry(Day2, "500.00", "Paycheck", ""), OfxEntry(Day3, "-15.50", "Cinema", "A3"),
                "</BANKTRANLIST></STMTRS></STMTTRNRS></BANKMSGSRSV1></OFX>")
            Post(App, Main, Import(App, Main, Main.mnuOFX, FilePath))
            Again(App, Main, Main.mnuOFX, FilePath)
        End Using
    End Sub

    <Fact>
    Public Sub ImportRefusesBadDateOrAmount()
        If AppDriver.InParent() Then Return
        Using App As AppDriver = Budget.Open()
            Dim Main As MainScreen = App.WaitForm(Of MainScreen)()
            ' Rows are counted from 1, so the bad date in the second text row is reported as row
            ' 2. The OFX message names no row.
            Dim Cases = {New With {.Menu = DirectCast(Main.mnuTXT, ToolStripItem), .File = WriteFile("date.txt", TextLine(Day1, "", "Grocer", "-20.00"), "13/45/2026" & vbTab & vbTab & "Cinema" & vbTab & "-15.50"), .Message = "Error in row number 2" & vbLf & "Date is not in correct format or missing."},
                         New With {.Menu = DirectCast(Main.mnuTXT, ToolStripItem), .File = WriteFile("amount.txt", TextLine(Day1, "", "Grocer", "twenty")), .Message = "Error in row number 1" & vbLf & "Amount must be a numeric value"},
                         New With {.Menu = DirectCast(Main.mnuQIF, ToolStripItem), .File = WriteFile("date.qif", "!Type:Bank", "D13/45/2026", "T-20.00", "^"), .Message = "Error in row number 1" & vbLf & "Date is not in correct format or missing."},
                         New With {.Menu = DirectCast(Main.mnuOFX, ToolStripItem), .File = WriteFile("amount.ofx", "<OFX>" & OfxEntry(Day1, "abc", "Grocer", "A1") & "</OFX>"), .Message = "Amount must be a numeric value"}}
            For Each Bad In Cases
                App.Click(Main, Bad.Menu)
                Dim Chooser As Form = App.Loaded(Of Form)(Function(f) TypeOf f Is UploadTXT OrElse TypeOf f Is UploadOFX_QIF)
                Dim Box As TextBox = If(TypeOf Chooser Is UploadTXT, DirectCast(Chooser, UploadTXT).txbFilePath, DirectCast(Chooser, UploadOFX_QIF).txbFilePath)
                App.Type(Chooser, Box, Bad.File)
                App.Click(Chooser, If(TypeOf Chooser Is UploadTXT, DirectCast(Chooser, UploadTXT).cbtUpload, DirectCast(Chooser, UploadOFX_QIF).cbtUpload))
                Assert.Contains(Bad.Message, App.Ok())
                ' A refused file never leaves the grid open.
                App.WaitGone(Of UploadTransTemplate)()
                ' The chooser stays open, so another file can be named.
                Assert.True(Chooser.Visible)
                App.Click(Chooser, If(TypeOf Chooser Is UploadTXT, DirectCast(Chooser, UploadTXT).cbtCancel, DirectCast(Chooser, UploadOFX_QIF).cbtCancel))
                App.WaitGone(Function(f) f Is Chooser, "the import form")
            Next
            ' Checked once after all four cases, so a row left by any of them fails the test.
            Assert.Equal(0D, TransactionTests.Db("SELECT COUNT(*) FROM Transactions WHERE Trans_ID > 1004"))
        End Using
    End Sub

End Class
