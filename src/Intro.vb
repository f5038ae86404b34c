''' <summary>
''' Startup form that shows either a full welcome layout with help buttons (tip number 0) or a
''' single usage tip, and advances a tip number kept in the settings file so each launch shows the
''' next tip. The load handler reads the stored number, renders it through TipGenerator and then
''' writes the following number back. The previous and next buttons change only the in-memory TipNum
''' and re-render it, so browsing never changes the stored value. TipGenerator depends on
''' InfopnlLoc, which must be captured before it first moves the panel. The remaining handlers open
''' modal help views, open the support web page or close the form.
''' </summary>
Public Class Intro
    Private tips As ToolTip = New ToolTip()
    Private TipNum As Integer
    Private TipsUpperBound As Integer
    Private InfopnlLoc As Integer

    ''' <summary>
    ''' The panel's designer position must be read before TipGenerator runs, because TipGenerator
    ''' moves the panel and uses this value as its fixed reference point.
    ''' </summary>
    Private Sub Intro_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        'Define panel location
        InfopnlLoc = pnlInfo.Top

        'Define intro statement
        lbl3dims.Text = "Track your credit cards, balance your checkbook, and budget your spending all in one integrated software - and do it with confidence that your budget is valid.  3D Budget merges budget plans with current funds and current debt, and it uses unique logic to reconcile these three dimensions with each other."

        'Define upper bound of tips
        TipsUpperBound = 19

        'Read current tip number
        Dim temp As String = PublicRoutines.ReadSettingsFile("TipNumber", "", 3, pblConfigFile)
        ' A missing, blank or non-numeric setting falls back to 0, which selects the welcome
        ' layout rather than a tip.
        If Not IsNumeric(temp) Then
            temp = "0"
        End If
        TipNum = CInt(temp)

        'Generate tip
        TipGenerator()

        'Increment tip value
        If TipNum < TipsUpperBound Then
            ' This stores the number for the next launch, not the one now shown. For example, if
            ' tip 5 is displayed, 6 is saved.
            PublicRoutines.UpdateSettingsFile("TipNumber", "", CStr(TipNum + 1), 3, False, pblConfigFile)
        Else
            ' At the last tip the stored value wraps to 1, not 0. For example, after tip 19 is
            ' shown, 1 is saved, so the welcome layout returns only when the setting reads 0 or is
            ' unreadable.
            PublicRoutines.UpdateSettingsFile("TipNumber", "", CStr(1), 3, False, pblConfigFile)
        End If

        'Button toolips
        tips.SetToolTip(cbtProcess, "Recommended daily/weekly/monthly process")
        tips.SetToolTip(cbtManual, "Complete user manual")
        tips.SetToolTip(cbtFAQs, "Frequently Asked Questions")
        tips.SetToolTip(cbtContinue, "Proceed without viewing help documentation")
        tips.SetToolTip(cbtPrevTip, "Display previous tip")
        tips.SetToolTip(cbtNextTip, "Display next tip")

        'Define tooltips
        tips.AutomaticDelay = 400
        ' Setting AutomaticDelay also resets the other tooltip delays (AutoPopDelay becomes ten
        ' times 400, which is 4000). AutoPopDelay is therefore assigned afterwards so that its
        ' 10-second value is kept.
        tips.AutoPopDelay = 10000

    End Sub

    ''' <summary>
    ''' Applies the layout and text for the current TipNum, and must be called again after every
    ''' change to it. Both branches set every control they touch, so switching between tip 0 and a
    ''' numbered tip leaves no leftover state.
    ''' </summary>
    Private Sub TipGenerator()

        'Initial version of startup screen
        If TipNum = 0 Then
            lblWelcome.Visible = True
            ' Positions are set from the saved InfopnlLoc rather than shifted from the current
            ' Top, so repeated switches between layouts never add up. The panel always sits either
            ' at its original spot or 12 pixels above it.
            pnlInfo.Top = InfopnlLoc
            lblLink.Visible = True
            cbtProcess.Visible = True
            cbtManual.Visible = True
            cbtFAQs.Visible = True
            lblTip.Visible = False
            lbl3dims.ForeColor = Color.Blue
            lblHelp.ForeColor = Color.Black
            ' The new font reuses the label's current family and changes only the size and style:
            ' 9-point regular here, and 10-point bold for numbered tips.
            lblHelp.Font = New Font(lblHelp.Font.FontFamily, 9, FontStyle.Regular)
            lblHelp.Top = 165
            lblHelp.Width = 287

            'Subsequent versions of startup screen
        Else
            lblWelcome.Visible = False
            ' With the welcome label hidden, the panel moves 12 pixels up. The help label is made
            ' wider and lower so that a single tip can use the freed space.
            pnlInfo.Top = InfopnlLoc - 12
            lblLink.Visible = False
            cbtProcess.Visible = False
            cbtManual.Visible = False
            cbtFAQs.Visible = False
            lblTip.Visible = True
            lbl3dims.ForeColor = Color.Black
            lblHelp.ForeColor = Color.Blue
            lblHelp.Font = New Font(lblHelp.Font.FontFamily, 10, FontStyle.Bold)
            lblHelp.Top = 185
            lblHelp.Width = 445
        End If

        'Select help tip
        Select Case TipNum
            Case 0
                lblHelp.Text = "Click one of the buttons at the right to see the included help documentation.  These are also available at any time through the Help menu." & vbLf & vbLf & "Please check our website for additional help, tips, or video tutorials:"
            Case 1
                lblHelp.Text = "When naming categories, try to start the names with different letters.  This will make the type-ahead functionality more effective when posting transactions."
            Case 2
                lblHelp.Text = "Cash withdrawals from your bank account should generally be posted as Transfers to Cash.  They are transfers from your bank account to your cash account.  They should not be assigned to a budget category because the cash hasn't been spent yet."
            Case 3
                lblHelp.Text = "Try double-clicking.  Double-clicking on transactions in a ledger will open the transaction change window.  Double-clicking on an account will display the account ledger."
            Case 4
                lblHelp.Text = "You can set up low-balance alerts for checking accounts or budget categories.  Open the account or category Edit windows, and define the alert level.  An alert will be raised whenever your balance falls below this level."
            Case 5
                lblHelp.Text = "Payments to your credit card should generally be posted as Transfers to Credit.  They are transfers from your bank account to the credit card account.  They should not be assigned to a budget category because the expenses have already been posted."
            Case 6
                lblHelp.Text = "The 'Weekly Allotment' column in the Budget Manager can be used to compare category allotments on an apples-to-apples basis.  This is the easiest way to see how total allotments are distributed by category."
            Case 7
                lblHelp.Text = "Use the Search tool to show all transactions for a specific time period.  Select Transactions > Search Transactions and enter the date range you are interested in.  You can also filter by type of transaction, account, amount, description, etc."
            Case 8
                lblHelp.Text = "When reconciling, use the Early Income Wizard to identify whether you have any early or late income.  If you're not sure what income you have posted, click 'Display Income History' to see a list of all recent income entries."
            Case 9
                lblHelp.Text = "Copy data easily to your clipboard and to other applications.  In any account or budget ledger, you can copy information either by highlighting the desired cells and clicking Control-c, or by clicking the 'Copy Ledger' button at the top."
            Case 10
                lblHelp.Text = "Need a quick reconciliation?  As long as you have entered current Cash and transfers to and from Cash, the Reconciliation 'Missed Cash Expenses' field will accurately reflect missing cash activity."
            Case 11
                lblHelp.Text = "In the Budget Manager, select 'View History' to show all activity for a specific expense category.  You can also filter the view to only show expense transactions by clicking the 'Hide Allocations' button at the top of the ledger window."
            Case 12
                lblHelp.Text = "Use the History Analysis tool to compare actual spending across budget categories.  Select Tools > History Analysis and enter the desired time period.  This will display a pie-chart and summary of total spending by category."
            Case 13
                lblHelp.Text = "In the Budget Manager, select 'View Statistics' to compare actual spending to allotments for a category.  This will show you how much you spend on average in a category, and how this amount compares to the standard allocation amount."
            Case 14
                lblHelp.Text = "Would you like to copy all of the information from the Budget Manager to Excel or another application?  Click 'Print/Copy' in the Budget Manager and then click 'Copy' to copy a table of all data to your clipboard."
            Case 15
                lblHelp.Text = "Use the Search tool to find transactions by amount or description.  If you are trying to confirm that a transaction has been posted, you can search by amount or description to see if the transaction exists."
            Case 16
                lblHelp.Text = "In the Budget Manager, double-click on a category balance to open the category history.  Double-click on a category note to change the note.  Double-click on a category allotment to change the allotment."
            Case 17
                lblHelp.Text = "Looking for a quick summary of current funds.  Click Free Assets 'Details' in the Reconciliation screen and see Current Assets.  This will show your total checking, cash, receivables, and credit balances."
            Case 18
                lblHelp.Text = "Right click on any field in the Post Transaction screen for help with that field."
            Case 19
                lblHelp.Text = "Don't forget to backup your budget to a safe location regularly.  Select File > Application Management > Backup Budget and save to a USB drive or other backup device."
        End Select

    End Sub

    Private Sub cbtProcess_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbtProcess.Click
        ' The HelpView constructor is passed a key that selects the document. ShowDialog blocks
        ' until the window closes, and minimizing is disabled for the modal window.
        Dim RecProcess As New HelpView("Process", "")
        RecProcess.MinimizeBox = False
        RecProcess.ShowDialog()
    End Sub

    Private Sub cbtManual_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbtManual.Click
        Dim UserMan As New HelpView("UserManual", "")
        UserMan.MinimizeBox = False
        UserMan.ShowDialog()
    End Sub

    Private Sub cbtFAQs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbtFAQs.Click
        Dim FAQs As New HelpView("FAQ", "")
        FAQs.MinimizeBox = False
        FAQs.ShowDialog()
    End Sub

    Private Sub cbtContinue_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbtContinue.Click
        ' Closing this form is the only way forward from the startup screen that these handlers
        ' offer.
        Me.Close()
    End Sub

    Private Sub lblLink_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblLink.Click
        ' Opens the support page with the system's default handler for web addresses.
        Process.Start("http://www.homeledger.example/support.shtml")
    End Sub

    Private Sub cbtPrevTip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtPrevTip.Click
        ' Stepping back from 0 wraps to the last tip, so backward browsing does reach the welcome
        ' layout. For example, the sequence 1, 0, 19 is shown.
        If TipNum > 0 Then
            TipNum = TipNum - 1
        Else
            TipNum = TipsUpperBound
        End If
        TipGenerator()
    End Sub

    Private Sub cbtNextTip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtNextTip.Click
        ' Stepping forward from the last tip wraps to 1, so forward browsing skips the welcome
        ' layout. For example, the sequence 18, 19, 1 is shown.
        If TipNum < TipsUpperBound Then
            TipNum = TipNum + 1
        Else
            TipNum = 1
        End If
        TipGenerator()
    End Sub

End Class
