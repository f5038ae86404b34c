Imports TelleVia

''' <summary>Help documents, a form's help button, deleting and browsing budget versions, printing.</summary>
Public Class HelpTests

    ''' <summary>Clicks a line of a help document with the mouse: the click puts the caret there, then MouseClick runs.</summary>
    Private Shared Sub ClickLine(ByVal App As AppDriver, ByVal View As HelpView, ByVal Line As String)
        ' The first match of the text is the contents line. Two characters into it, plus the
        ' 1-by-4 pixel offset below, the click lands inside that line's text.
        Dim Where As Drawing.Point = App.Ui(View, Function() View.rtbDocView.GetPositionFromCharIndex(View.rtbDocView.Text.IndexOf(Line) + 2))
        App.MouseClick(View, View.rtbDocView, Where + New Drawing.Size(1, 4))
    End Sub

    ''' <summary>True when the caret is on the chapter's heading (after the contents) and the heading is in view.</summary>
    Private Shared Function AtChapter(ByVal App As AppDriver, ByVal View As HelpView, ByVal Chapter As String) As Boolean
        Return App.Ui(View, Function()
                                Dim Box As RichTextBox = View.rtbDocView
                                ' The search starts after the first run of 40 dashes, so it finds
                                ' the chapter heading and skips the contents entry of the same
                                ' text.
                                Dim Heading As Integer = Box.Text.IndexOf(Chapter, Box.Text.IndexOf(New String("-"c, 40)))
                                Dim Y As Integer = Box.GetPositionFromCharIndex(Heading).Y
                                ' A Y between 0 and the client height means the heading line has
                                ' been scrolled into view.
                                Return Box.SelectionStart = Heading AndAlso Y >= 0 AndAlso Y < Box.ClientSize.Height
                            End Function)
    End Function

    Private Shared Function OpenHelp(ByVal App As AppDriver, ByVal Main As MainScreen, ByVal Item As ToolStripMenuItem, ByVal Title As String) As HelpView
        App.Click(Main, Item)
        ' The help form is found by its title, so each menu item can be tied to its own document.
        Return DirectCast(App.WaitFor(Function(f) f.Text = Title, Title), HelpView)
    End Function

    <Fact>
    Public Sub HelpMenuOpensDocumentsAndContentsJumpToChapter()
        If AppDriver.InParent() Then Return
        Using App As AppDriver = Budget.Open()
            Dim Main As MainScreen = App.WaitForm(Of MainScreen)()
            Dim Manual As HelpView = OpenHelp(App, Main, Main.mnuManual, "User Manual")
            ClickLine(App, Manual, "5. Managing Accounts")
            ' Clicking a contents line moves the caret to the chapter's heading and scrolls it
            ' into view.
            Assert.True(AtChapter(App, Manual, "5. Managing Accounts"))
            Dim Faq As HelpView = OpenHelp(App, Main, Main.mnuFAQ, "FAQs")
            Assert.Contains("FAQs:", App.Text(Faq, Faq.rtbDocView))
            Dim Flow As HelpView = OpenHelp(App, Main, Main.mnuProcess, "Process Flow")
            Assert.Contains("Process Flow", App.Text(Flow, Flow.rtbDocView))
        End Using
    End Sub

    <Fact>
    Public Sub PostTransactionHelpOpensManualAtItsChapter()
        If AppDriver.InParent() Then Return
        Using App As AppDriver = Budget.Open()
            Dim Main As MainScreen = App.WaitForm(Of MainScreen)()
            App.Click(Main, Main.cbtPostTrans)
            Dim Post As TransPost = App.WaitForm(Of TransPost)()
            App.Click(Post, Post.cbtHelp)
            Dim Manual As HelpView = App.WaitForm(Of HelpView)()
            ' The jump to the chapter happens after the manual appears, so the test polls for it.
            App.WaitUntil(Function() AtChapter(App, Manual, "3. Posting Transactions"), "the manual at 3. Posting Transactions")
        End Using
    End Sub

    <Fact>
    Public Sub BrowseRegistersAndOpensABudgetFromAnotherFolder()
        If AppDriver.InParent() Then Return
        Using App As AppDriver = Budget.Open()
            Dim Main As MainScreen = App.WaitForm(Of MainScreen)()
            ' The budget is copied outside the settings folder, so it can be reached only through
            ' Browse.
            Dim Trip As String = Path.Combine(AppDriver.WorkDir, "elsewhere", "Trip.mdb")
            Directory.CreateDirectory(Path.GetDirectoryName(Trip))
            File.Copy(Budget.FilePath, Trip)
            App.Click(Main, Main.mnuOpen)
            Dim Versions As SelectVers = App.WaitForm(Of SelectVers)()
            App.Click(Versions, Versions.cbtBrowse)
            ' The dialog is told apart from the program's own forms by its assembly, which is the
            ' Windows Forms one, and by its title.
            Dim Dialog As Form = App.WaitFor(Function(f) f.GetType.Assembly Is GetType(Form).Assembly AndAlso f.Text.StartsWith("Select"), "the file dialog")
            ' Mono's file dialog is a form: the folder goes into its file-name box and Open goes there, then the file.
            Dim FileName As ComboBox = App.Ui(Dialog, Function() Dialog.Controls.OfType(Of ComboBox).Single(Function(c) c.GetType Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown))
            Dim OpenButton As Button = App.Ui(Dialog, Function() Dialog.Controls.OfType(Of Button).Single(Function(b) b.Text = "Open"))
            App.Type(Dialog, FileName, Path.GetDirectoryName(Trip))
            App.Click(Dialog, OpenButton)
            ' The box clears once the dialog has moved into the folder. The file name is typed
            ' only after that.
            App.WaitUntil(Function() App.Text(Dialog, FileName) = "", "the dialog in the folder")
            App.Type(Dialog, FileName, Path.GetFileName(Trip))
            App.Click(Dialog, OpenButton)
            Dim Entry As PasswordEntry = App.WaitForm(Of PasswordEntry)()
            Assert.Equal("Trip", App.Text(Entry, Entry.txbVersion))
            App.Type(Entry, Entry.txbPassword, Budget.Password)
            App.Click(Entry, Entry.cbtOK)
            Assert.Equal("Version changed.", App.Ok())
            Assert.EndsWith("-- Trip", App.Text(Main, Main))
            ' The browsed file is registered under its name without the extension, with its full
            ' path.
            Assert.Equal(Trip, PublicRoutines.ReadSettingsFile("BudgetVersion", "Trip", 3, PublicVariables.pblUsrConfigFile))
        End Using
    End Sub

    <Fact>
    Public Sub DeleteVersionNeedsItsPasswordAndMovesItToTrash()
        If AppDriver.InParent() Then Return
        Dim Trash As String = Path.Combine(AppDriver.WorkDir, "data", "Trash")
        ' Under the freedesktop trash layout, the trash lives in $XDG_DATA_HOME/Trash. It is set
        ' before the budget opens, so the deleted file lands in a folder the test can inspect.
        Environment.SetEnvironmentVariable("XDG_DATA_HOME", Path.GetDirectoryName(Trash))
        Using App As AppDriver = Budget.Open()
            Dim Main As MainScreen = App.WaitForm(Of MainScreen)()
            Dim Other As String = Path.Combine(AppDriver.UserConfigDir, "Other.mdb")
            File.Copy(Budget.FilePath, Other)
            ' The copy is registered next to the main budget, so it shows up in the version list.
            PublicRoutines.UpdateSettingsFile("BudgetVersion", "Other", Other, 3, False, PublicVariables.pblUsrConfigFile)
            App.Click(Main, Main.mnuOpen)
            Dim Versions As SelectVers = App.WaitForm(Of SelectVers)()
            App.Ui(Versions, Sub() Versions.lsbVersions.SelectedItem = "Other")
            App.Click(Versions, Versions.cbtDelete)
            Dim Confirm As DeleteVers = App.WaitForm(Of DeleteVers)()
            Assert.Equal("Other", App.Text(Confirm, Confirm.txbVersion))
            App.Type(Confirm, Confirm.txbPassword, "wrong")
            App.Click(Confirm, Confirm.cbtOK)
            Assert.Equal("Incorrect password.", App.Ok())
            ' A wrong password refuses the delete and leaves the file in place.
            Assert.True(File.Exists(Other))
            App.Type(Confirm, Confirm.txbPassword, Budget.Password)
            App.Click(Confirm, Confirm.cbtOK)
            App.WaitGone(Of DeleteVers)()
            ' Only the main budget remains in the list once the copy is deleted.
            App.WaitUntil(Function() App.Ui(Versions, Function() Versions.lsbVersions.Items.Count = 1), "Other gone from the list")
            Assert.False(File.Exists(Other))
            Assert.True(File.Exists(Path.Combine(Trash, "files", "Other.mdb")))
            ' The trash's info file records the file's original path on a "Path=" line ended by a
            ' line feed.
            Assert.Contains("Path=" & Other & vbLf, File.ReadAllText(Path.Combine(Trash, "info", "Other.mdb.trashinfo")))
            ' Deleting the version also removes its BudgetVersion entry, which then reads back as
            ' empty.
            Assert.Equal("", PublicRoutines.ReadSettingsFile("BudgetVersion", "Other", 3, PublicVariables.pblUsrConfigFile))
        End Using
    End Sub

    <Fact>
    Public Sub PrintLedgerPrintsToThePrinter()
        If AppDriver.InParent() Then Return
        Using App As AppDriver = Budget.Open()
            Dim Main As MainScreen = App.WaitForm(Of MainScreen)()
            App.Click(Main, Main.mnuPrintLedger)
            PrintToPdf(App, App.WaitForm(Of PrintableFormat)())
        End Using
    End Sub

    ''' <summary>Prints a printable form through its Print button and the print dialog to the PDF printer; returns the printed file.</summary>
    Friend Shared Function PrintToPdf(ByVal App As AppDriver, ByVal Sheet As PrintableFormat) As String
        App.Click(Sheet, Sheet.cbtPrint)
        Dim Dialog As Form = App.WaitFor(Function(f) f.GetType.Assembly Is GetType(Form).Assembly AndAlso f.Text = "Print", "the print dialog")
        ' The dialog's first group box holds the printer combo, and it must already show the PDF
        ' printer.
        Assert.Equal("PDF", App.Ui(Dialog, Function() Dialog.Controls.OfType(Of GroupBox).First.Controls.OfType(Of ComboBox).Single.Text))
        ' The stand-in printer (stubs/printer.sh) writes each job as a PDF file into the printing user's folder.
        Dim Spool As String = Path.Combine("/var/spool/cups-pdf", Environment.UserName)
        ' Files already in the spool folder are recorded, so only a file made by this job can
        ' match.
        Dim Before As String() = If(Directory.Exists(Spool), Directory.GetFiles(Spool), {})
        App.Click(Dialog, App.Ui(Dialog, Function() Dialog.Controls.OfType(Of Button).Single(Function(b) b.Text = "OK")))
        ' The longer timeout stays on App for any later waits in the same test.
        App.Timeout = TimeSpan.FromSeconds(60)
        ' A finished PDF whose page carries the drawn sheet (an image).
        Dim Printed As String = Nothing
        App.WaitUntil(Function()
                          For Each Pdf As String In If(Directory.Exists(Spool), Directory.GetFiles(Spool, "*.pdf").Except(Before), {})
                              Dim Text As String = File.ReadAllText(Pdf)
                              ' A file still being written may lack the image or the end marker,
                              ' so it is taken only once both are present. With several new
                              ' matches, the last one listed wins.
                              If Text.Contains("/Image") AndAlso Text.Contains("%%EOF") Then Printed = Pdf
                          Next
                          Return Printed IsNot Nothing
                      End Function, "a printed PDF")
        Return Printed
    End Function

    ''' <summary>Clicks Print Preview, waits until the pages are drawn into the preview (not to the printer), and closes it.</summary>
    Friend Shared Sub PreviewPages(ByVal App As AppDriver, ByVal Sheet As PrintableFormat)
        Dim Previewed As Boolean
        ' The handler is added on the UI thread before Print Preview is clicked. IsPreview is true
        ' only when the pages went to the preview controller.
        App.Ui(Sheet, Sub() AddHandler Sheet.PrintDoc.EndPrint, Sub() Previewed = Sheet.PrintDoc.PrintController.IsPreview)
        App.Click(Sheet, Sheet.cbtPPreview)
        Dim Preview As PrintPreviewDialog = App.WaitForm(Of PrintPreviewDialog)()
        App.WaitUntil(Function() Previewed, "the preview drew the pages")
        ' The preview must show the sheet's own PrintDocument, not a copy.
        Assert.Same(Sheet.PrintDoc, App.Ui(Preview, Function() Preview.Document))
        App.Ui(Preview, Sub() Preview.Close())
        App.WaitGone(Of PrintPreviewDialog)()
    End Sub

    ''' <summary>What a command of this machine prints (poppler's pdfinfo and pdfimages).</summary>
    Friend Shared Function Output(ByVal Command As String, ByVal Arguments As String) As String
        ' Standard output can be redirected only when UseShellExecute is False.
        Dim Info As New Diagnostics.ProcessStartInfo(Command, Arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Using Run As IDisposable = AppDriver.StartProcess(Info)
            ' The process is reached through late binding. The output is read to its end before
            ' WaitForExit, so the child never blocks on a full pipe.
            Dim Text As String = CType(Run, Object).StandardOutput.ReadToEnd
            CType(Run, Object).WaitForExit()
            Return Text
        End Using
    End Function

End Class
