' Shows a reconciliation form that derives Current Assets and Free Assets from eight balances
' pushed in through GetInput, and explains each figure in a help pane. GetInput has to run before
' the form is first shown, because the Load handler reads the stored fields once to format them,
' colour negatives and compute both totals. Load also restores the window geometry saved by the
' FormClosing handler, and the two help buttons collapse or expand the help panel while keeping
' form width and minimum size in step. Clicking a field rewrites the help text, and the Details
' buttons or double-clicks open, or bring forward, a detail window under the active MDI parent.
Imports System.Windows.Forms

Public Class ReconFreeCalc
    'get input from other forms
    Private CheckingBal, CashBal, ReceivablesBal, CreditBal, EarlyInc, BudgAvail, TBBudgeted, BudgUndist As Decimal
    ''' <summary>
    ''' Copies the caller's figures into the private fields that Load reads. The parameter order
    ''' (checking, cash, receivables, credit, early income, budget available, to-be-budgeted,
    ''' undistributed) differs from the field declaration order, so callers must follow the
    ''' parameter list. Values set after the form has loaded are not shown, because nothing
    ''' recomputes the text boxes outside Load.
    ''' </summary>
    Friend Sub GetInput(ByVal Chk As Decimal, ByVal Csh As Decimal, ByVal Rec As Decimal, ByVal Crd As Decimal, _
                        ByVal Erly As Decimal, ByVal BAvl As Decimal, ByVal TBB As Decimal, ByVal BUnd As Decimal)
        CheckingBal = Chk
        CashBal = Csh
        ReceivablesBal = Rec
        CreditBal = Crd
        BudgAvail = BAvl
        BudgUndist = BUnd
        TBBudgeted = TBB
        EarlyInc = Erly
    End Sub

    'define tooltips
    Dim Tips As New ToolTip
    ''' <summary>
    ''' Original help pane font, captured on load; each help handler builds its bold or underlined
    ''' heading from its family and size and switches back to it for body text.
    ''' </summary>
    Private baseFont As Font
    ''' <summary>
    ''' formWidth starts as the minimum width at load and holds the collapsed form width after each
    ''' hide; cbtShowHelp_Click adds pnlWidth back onto it.
    ''' </summary>
    Private pnlWidth, formWidth As Integer                                          'width of panel and form, to restore to when reshowing panel

    ''' <summary>
    ''' Runs once when the form is first shown: tooltips, then saved geometry and help state, then
    ''' the balance fields and derived totals, then the default help text.
    ''' </summary>
    Private Sub ReconFreeCalc_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'define tooltips
        Tips.SetToolTip(cbtDtChecking, "View balances by account")
        Tips.SetToolTip(cbtDtRec, "View itemized list of receivables")
        Tips.SetToolTip(cbtDtCred, "View balances by account")
        Tips.SetToolTip(cbtDtBudgAvl, "View balances by category")
        Tips.SetToolTip(cbtDtBudgUndInc, "View tally of income and expense allocations")
        Tips.SetToolTip(cbtDtTBBud, "View amounts by income source")
        Tips.SetToolTip(cbtHideHelp, "Hide help window")
        Tips.SetToolTip(cbtShowHelp, "Show help window")

        ' Setting AutomaticDelay also resets the other tooltip delays from it, so AutoPopDelay is
        ' set afterwards to keep tips visible for 10 seconds instead of the derived value.
        Tips.AutomaticDelay = 300
        Tips.AutoPopDelay = 10000

        'store base font
        baseFont = rtbInfo.Font

        'get stored form size
        Dim FormState, FormLocX, FormLocY, FormSizeX, FormSizeY, HelpHidden As String
        ' Elements 0 to 5 are window state, X, Y, width, height and help-hidden flag, in the same
        ' order that FormClosing passes to SaveWinSettings; an empty string means no value was
        ' stored.
        Dim FormDetails() As String = GetWinSettings("RF", pblVersionName)
        FormState = FormDetails(0)
        FormLocX = FormDetails(1)
        FormLocY = FormDetails(2)
        FormSizeX = FormDetails(3)
        FormSizeY = FormDetails(4)
        HelpHidden = FormDetails(5)

        ' Size is restored only together with position, and only when both coordinates were
        ' stored. The check reads MdiParent, so the parent must be assigned before the form is
        ' shown.
        If FormLocX <> "" And FormLocY <> "" Then
            'validate form position to within desktop area
            If CInt(FormLocX) < MdiParent.Width And CInt(FormLocY) < MdiParent.Height Then
                Me.Location = New Point(CInt(FormLocX), CInt(FormLocY))
                Me.Width = CInt(FormSizeX)
                Me.Height = CInt(FormSizeY)
            End If
        End If

        If FormState <> "" Then
            'restore window state
            Select Case FormState
                Case "Normal"
                    Me.WindowState = FormWindowState.Normal
                Case "Maximized"
                    Me.WindowState = FormWindowState.Maximized
            End Select
        End If

        'store help panel width
        pnlWidth = splMain.Panel1.Width

        'hide help window if so stored
        If HelpHidden = "True" Then
            ' When the help pane starts collapsed, the form width is not reduced here as it is in
            ' cbtHideHelp_Click; only the minimum width drops.
            splMain.Panel1Collapsed = True
            ' The collapsed panel's own width is not meaningful, so a later Show Help uses 300
            ' pixels for the panel.
            pnlWidth = 300                                  'send to a default value if previously hidden
            ' The 29-pixel change must match the +29 in cbtShowHelp_Click, or the minimum width
            ' drifts with each hide/show cycle; height 0 leaves no minimum height.
            MinimumSize = New Size(MinimumSize.Width - 29, 0)
            cbtShowHelp.Visible = True
        End If
        ' Taken after the possible reduction, so showing help after a collapsed start gives
        ' minimum width + 300 + 4, e.g. 600 becomes 904.
        formWidth = MinimumSize.Width

        'enter fields
        txbChecking.Text = Format(CheckingBal, "c")
        ' The sign is tested by parsing the formatted currency text back with CDec, so this relies
        ' on CDec reading the current culture's currency format; the budget fields below test the
        ' decimal directly instead.
        If CDec(txbChecking.Text) < 0 Then
            txbChecking.ForeColor = Color.Red
        Else
            txbChecking.ForeColor = Color.Black
        End If
        txbCash.Text = Format(CashBal, "c")
        If CDec(txbCash.Text) < 0 Then
            txbCash.ForeColor = Color.Red
        Else
            txbCash.ForeColor = Color.Black
        End If
        txbReceivables.Text = Format(ReceivablesBal, "c")
        If CDec(txbReceivables.Text) < 0 Then
            txbReceivables.ForeColor = Color.Red
        Else
            txbReceivables.ForeColor = Color.Black
        End If
        txbCredit.Text = Format(CreditBal, "c")
        If CDec(txbCredit.Text) < 0 Then
            txbCredit.ForeColor = Color.Red
        Else
            txbCredit.ForeColor = Color.Black
        End If
        ' Credit is subtracted, so a positive credit balance means money owed: checking 1000 +
        ' cash 50 + receivables 200 − credit 300 gives 950.
        txbCurrent.Text = Format(CheckingBal + CashBal + ReceivablesBal - CreditBal, "c")
        If CDec(txbCurrent.Text) < 0 Then
            txbCurrent.ForeColor = Color.Red
        Else
            txbCurrent.ForeColor = Color.Black
        End If
        ' No Else branch here or for the next three fields, so non-negative values keep the
        ' designer colours and no tooltip.
        txbBudgAvail.Text = Format(BudgAvail, "c")
        If BudgAvail < 0 Then
            txbBudgAvail.ForeColor = Color.Red
            ' This tooltip is attached only when the value is negative.
            Tips.SetToolTip(txbBudgAvail, "WARNING - NEGATIVE!" & vbCr & _
            "A negative value could cause Free Assets to be misleading." & vbCr & _
            "See the notes field for more information.")
        End If
        txbBudgUndistr.Text = Format(BudgUndist, "c")
        If BudgUndist < 0 Then
            ' Undistributed is flagged with a red background rather than red text, matching its
            ' stronger warning.
            txbBudgUndistr.BackColor = Color.Red
            Tips.SetToolTip(txbBudgUndistr, "WARNING - NEGATIVE!" & vbCr & _
            "Budgeted Undistributed should not be negative." & vbCr & _
            "Free Assets will be misleading." & vbCr & _
            "See the notes field for instructions on how to correct this.")
        End If
        txbTBBudget.Text = Format(TBBudgeted, "c")

        If TBBudgeted < 0 Then
            txbTBBudget.ForeColor = Color.Red
        End If

        txbEarlyInc.Text = Format(EarlyInc, "c")
        If EarlyInc < 0 Then
            txbEarlyInc.ForeColor = Color.Red
        End If

        ' Starts from the parsed Current Assets text, so Free Assets is based on the rounded
        ' amount on screen. Example: 950 − available 400 − undistributed 100 − to-be-budgeted 200
        ' − early 50 = 200. A negative budget figure raises the result: available of −100 adds
        ' 100.
        txbFree.Text = Format(CDec(txbCurrent.Text) - BudgAvail - BudgUndist - TBBudgeted - EarlyInc, "c")
        If CDec(txbFree.Text) < 0 Then
            txbFree.ForeColor = Color.Red
        Else
            txbFree.ForeColor = Color.Black
        End If

        'initialise help window
        rtbInfo.Clear()
        ' SelectionFont set before AppendText applies to the text appended next; each help handler
        ' uses this heading-then-baseFont pattern after clearing the pane.
        rtbInfo.SelectionFont = New Font(baseFont.FontFamily, baseFont.Size, FontStyle.Bold Or FontStyle.Underline)
        rtbInfo.AppendText("Calculating Free Assets" & vbLf & vbLf)
        rtbInfo.SelectionFont = baseFont
        rtbInfo.AppendText("Free Assets is Current Assets adjusted for budget assumptions.  The formula at the right shows the calculation for Current Assets and Free Assets." & vbLf & vbLf & "Click any cell to see a detailed explanation of that field, or click the 'Details' buttons for details on how the amount in the field was calculated.")
    End Sub

    ''' <summary>
    ''' The panel width is read before collapsing, since it no longer reflects the visible panel
    ''' afterwards.
    ''' </summary>
    Private Sub cbtHideHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtHideHelp.Click
        'hide help window
        pnlWidth = splMain.Panel1.Width                                  'store width of panel
        splMain.Panel1Collapsed = True                                  'collapse panel

        ' The minimum is lowered before the width is reduced, so the smaller width is not clamped
        ' by the old minimum. Example: form 900 with a 250 panel becomes 646.
        MinimumSize = New Size(MinimumSize.Width - 29, 0)
        Me.Width = Me.Width - pnlWidth - 4

        ' Stored so Show Help can add the panel back onto the collapsed width.
        formWidth = Me.Width
        cbtShowHelp.Visible = True
    End Sub

    ''' <summary>
    ''' The width is set while the panel is still collapsed, and the panel is given at least 120
    ''' pixels. Example: formWidth 646 with pnlWidth 250 gives 900; with pnlWidth 80 it gives 770.
    ''' </summary>
    Private Sub cbtShowHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtShowHelp.Click
        'restore form width plus the help panel (at least 120 pixels) plus 4 pixels for borders
        Me.Width = formWidth + Math.Max(pnlWidth, 120) + 4
        splMain.Panel1Collapsed = False    'expand panel
        ' Raised after the width grows, so the new minimum is already satisfied.
        MinimumSize = New Size(MinimumSize.Width + 29, 0)
        cbtShowHelp.Visible = False

    End Sub

    ''' <summary>
    ''' Boolean.ToString gives "True" or "False", matching the "True" test in Load; WindowState can
    ''' be saved as "Minimized", which Load does not restore.
    ''' </summary>
    Private Sub ReconFreeCalc_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        'save form position data in db
        SaveWinSettings("RF", pblVersionName, WindowState.ToString, Me.Location.X.ToString, Me.Location.Y.ToString, Me.Width.ToString, Me.Height.ToString, splMain.Panel1Collapsed.ToString)
    End Sub

    ''' <summary>
    ''' Each field's Click handler only replaces the help text and changes no data; the pane is
    ''' cleared first so one explanation shows at a time.
    ''' </summary>
    Private Sub txbChecking_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txbChecking.Click
        rtbInfo.Clear()
        rtbInfo.SelectionFont = New Font(baseFont.FontFamily, baseFont.Size, FontStyle.Bold Or FontStyle.Underline)
        rtbInfo.AppendText("Checking Balance" & vbLf & vbLf)
        rtbInfo.SelectionFont = baseFont
        rtbInfo.AppendText("Total of all checking and savings account balances." & vbLf & vbLf & "Represents total available funds in bank accounts." & vbLf & vbLf & "Click 'Details' to see balances by account.")

    End Sub
    Private Sub txbCash_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txbCash.Click
        rtbInfo.Clear()
        rtbInfo.SelectionFont = New Font(baseFont.FontFamily, baseFont.Size, FontStyle.Bold Or FontStyle.Underline)
        rtbInfo.AppendText("Cash Balance" & vbLf & vbLf)
        rtbInfo.SelectionFont = baseFont
        ' Cash has no Details button or double-click handler.
        rtbInfo.AppendText("Entered manually by user.  If you want to change this, return to the main reconciliation screen and click the 'Back' button." & vbLf & vbLf & "Represents total available funds not in bank accounts.")

    End Sub

    Private Sub txbReceivables_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txbReceivables.Click
        rtbInfo.Clear()
        rtbInfo.SelectionFont = New Font(baseFont.FontFamily, baseFont.Size, FontStyle.Bold Or FontStyle.Underline)
        rtbInfo.AppendText("Receivables" & vbLf & vbLf)
        rtbInfo.SelectionFont = baseFont
        rtbInfo.AppendText("Total outstanding Receivables." & vbLf & vbLf & "Represents expenses that you expect to be reimbursed for.  These expenses were entered against the Loan category." & vbLf & vbLf & "Click 'Details' to see an itemized list of all Receivables.")

    End Sub
    Private Sub txbCredit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txbCredit.Click
        rtbInfo.Clear()
        rtbInfo.SelectionFont = New Font(baseFont.FontFamily, baseFont.Size, FontStyle.Bold Or FontStyle.Underline)
        rtbInfo.AppendText("Credit Balance" & vbLf & vbLf)
        rtbInfo.SelectionFont = baseFont
        rtbInfo.AppendText("Total of all credit account balances plus the Other Debt account balance." & vbLf & vbLf & "Represents the total amount owed on all credit cards, charge cards, short-term loans, etc." & vbLf & vbLf & "This is used to adjust Current Assets to reflect what your available funds would be if all debts were paid." & vbLf & vbLf & "Click 'Details' to see balances by account.")

    End Sub
    Private Sub txbCurrent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txbCurrent.Click
        rtbInfo.Clear()
        rtbInfo.SelectionFont = New Font(baseFont.FontFamily, baseFont.Size, FontStyle.Bold Or FontStyle.Underline)
        rtbInfo.AppendText("Current Assets" & vbLf & vbLf)
        rtbInfo.SelectionFont = baseFont
        rtbInfo.AppendText("Represents net available funds after all receivables are received and all debts are paid.")

    End Sub

    Private Sub txbBudgAvail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txbBudgAvail.Click
        rtbInfo.Clear()
        rtbInfo.SelectionFont = New Font(baseFont.FontFamily, baseFont.Size, FontStyle.Bold Or FontStyle.Underline)
        rtbInfo.AppendText("Budgeted Available" & vbLf & vbLf)
        rtbInfo.SelectionFont = baseFont
        rtbInfo.AppendText("Equals the sum of the balances of all of the standard budget categories (not including special budget categories like Free, Loan, or Debt Payment).  This matches the Currently Available Total in the Budget Manager, and represents spending expectations as per budgeting assumptions.")
        ' The extra bold paragraph appears only for a negative value, and the font is reset
        ' afterwards so the closing line stays plain.
        If CDec(txbBudgAvail.Text) < 0 Then
            rtbInfo.SelectionFont = New Font(baseFont.FontFamily, baseFont.Size, FontStyle.Bold)
            rtbInfo.AppendText(vbLf & vbLf & "Note that a negative value causes Free Assets to be somewhat misleading.  If Budgeted Available is negative, it means that you have overspent your budget allotments.  Free Assets will be increased by this negative value, because the algorithm is assuming that you will not spend any more until you have received and allocated enough income to make Budgeted Available positive.  You should take steps to make this positive as soon as possible, either by spending less or allocating more income to expenses.")
            rtbInfo.SelectionFont = baseFont
        End If
        rtbInfo.AppendText(vbLf & vbLf & "Click 'Details' to see balances by category.")

    End Sub

    Private Sub txbBudgUndistr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txbBudgUndistr.Click
        rtbInfo.Clear()
        rtbInfo.SelectionFont = New Font(baseFont.FontFamily, baseFont.Size, FontStyle.Bold Or FontStyle.Underline)
        rtbInfo.AppendText("Budgeted Undistributed Income" & vbLf & vbLf)
        rtbInfo.SelectionFont = baseFont
        rtbInfo.AppendText("Represents allocated income that is available to be distributed and spent, but which hasn’t been allocated to any expense category yet.  This matches the Currently Available Unbudgeted Income in the Budget Manager.")
        ' Same pattern as Budgeted Available: the warning paragraph is added only when the
        ' displayed amount is negative.
        If CDec(txbBudgUndistr.Text) < 0 Then
            rtbInfo.SelectionFont = New Font(baseFont.FontFamily, baseFont.Size, FontStyle.Bold)
            rtbInfo.AppendText(vbLf & vbLf & "WARNING!  This value should not be negative.  If it is negative it means that you have allocated more to expense categories than you have allocated as income.  This is invalid and will cause Free Assets to be misleading.  Free Assets will be increased by this negative amount because the algorithm is assuming that you will not spend anything until you have received enough income to bring this to a positive value.  You should correct this immediately before proceeding with the reconciliation.  You should reduce the Budgeted Available amount by entering negative Allocation Adjustments for expense categories in the Budget Manager.  This should be repeated until Budgeted Undistributed is positive.")
            rtbInfo.SelectionFont = baseFont
        End If
        rtbInfo.AppendText(vbLf & vbLf & "Click 'Details' to see a tally of all income and expense allocations.")

    End Sub
    Private Sub txbTBBudget_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txbTBBudget.Click
        rtbInfo.Clear()
        rtbInfo.SelectionFont = New Font(baseFont.FontFamily, baseFont.Size, FontStyle.Bold Or FontStyle.Underline)
        rtbInfo.AppendText("To Be Budgeted Income" & vbLf & vbLf)
        rtbInfo.SelectionFont = baseFont
        rtbInfo.AppendText("Represents income that has been received and which ")
        ' Only the single word "will" is underlined; the font goes back to baseFont for the rest
        ' of the sentence.
        rtbInfo.SelectionFont = New Font(baseFont.FontFamily, baseFont.Size, FontStyle.Underline)
        rtbInfo.AppendText("will")
        rtbInfo.SelectionFont = baseFont
        rtbInfo.AppendText(" be automatically allocated to the budget but has not yet been allocated.  Equals the total income that is still expected to be allocated to the budget between now and the first day of the next income budget cycle according to the defined income allotment periodicities.  This does not include income that has already been allocated." & vbLf & vbLf & "Click 'Details' to view To Be Budgeted amounts listed by income source.")

    End Sub

    Private Sub txbEarlyInc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txbEarlyInc.Click
        rtbInfo.Clear()
        rtbInfo.SelectionFont = New Font(baseFont.FontFamily, baseFont.Size, FontStyle.Bold Or FontStyle.Underline)
        ' The heading ends with one line feed, so the subtitle sits directly under it.
        rtbInfo.AppendText("Income Received Early (or Late)" & vbLf)
        rtbInfo.SelectionFont = baseFont
        rtbInfo.AppendText("(as of the upcoming Sunday)" & vbLf & vbLf & "Entered manually by user.  If you want to change this, return to the main reconciliation screen and click the 'Back' button." & vbLf & vbLf & "Only relevent for income with automatic periodical allotments." & vbLf & vbLf)
        ' Text appended after this is bulleted with a 15-pixel hanging indent, so the two
        ' vbLf-separated sentences show as two bullets.
        rtbInfo.SelectionBullet = True
        rtbInfo.SelectionHangingIndent = 15
        rtbInfo.AppendText("A positive value represents income that has been posted to the checking or cash accounts earlier than defined by the periodic income allocation schedule." & vbLf & "A negative value represents income that has not been received and will be considered late according to the periodic income allocation schedule.")
    End Sub

    Private Sub txbFree_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txbFree.Click
        rtbInfo.Clear()
        rtbInfo.SelectionFont = New Font(baseFont.FontFamily, baseFont.Size, FontStyle.Bold Or FontStyle.Underline)
        rtbInfo.AppendText("Free Assets" & vbLf & vbLf)
        rtbInfo.SelectionFont = baseFont
        rtbInfo.AppendText("Represents available funds that are not spoken for in current or future budget allocation plans.  In other words, if all debts were paid and all budget categories were used down to a zero balance and paychecks were received exactly on schedule, this is the amount of money that would be left over in checking and cash accounts at the end of the current income cycle." & vbLf & vbLf)
        ' The comfort-level paragraph is shown in blue, then the colour is set back to black for
        ' the following text.
        rtbInfo.SelectionColor = Color.Blue
        rtbInfo.AppendText("You should identify a comfort level for Free Assets and target that level permanently.  This comfort level can be different for each person.  It depends on your average credit balance, your average budget balance, your monthly variability of expenses and income, and your level of risk aversion." & vbLf & vbLf)
        rtbInfo.SelectionColor = Color.Black
        rtbInfo.AppendText("If you want to adjust Free Assets, you can do so by adjusting the amount of budgeted income or assigning expenses to the budget category 'Free'." & vbLf)
        rtbInfo.SelectionBullet = True
        rtbInfo.SelectionHangingIndent = 15
        rtbInfo.AppendText("Reducing budgeted Income would increase Free Assets, and increasing budgeted Income would decrease Free Assets.  This can be done by entering an income adjustment in the Budget Manager or changing periodical allotments of income categories." & vbLf & "Alternatively, assigning existing expenses to 'Free' would reduce Free Assets, and changing expenses already assigned to 'Free' to a normal category would increase Free Assets.  This can be done by finding and changing existing transactions.")

    End Sub

    ''' <summary>
    ''' Opens, or brings forward, the checking-account detail child. The MDI children of
    ''' Form.ActiveForm are searched by form name and caption, so a matching caption of exactly
    ''' "Checking Accounts" is what prevents a second window from opening.
    ''' </summary>
    Private Sub cbtDtChecking_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtDtChecking.Click
        'view checking balances in ReconAccounts form

        'check if ReconAccounts form for Checking account is already open
        Dim RAcctLst As ReconAccounts

        Dim MDIChild As Form
        For Each MDIChild In Form.ActiveForm.MdiChildren
            If MDIChild.Name = ReconAccounts.Name And MDIChild.Text = "Checking Accounts" Then
                'form is already displayed
                If MDIChild.WindowState = FormWindowState.Minimized Then
                    MDIChild.WindowState = FormWindowState.Normal
                End If
                MDIChild.BringToFront()
                ' Stops here so an already open match is reused instead of a second copy being
                ' created.
                Exit Sub
            End If
        Next

        'if form is not yet displayed
        RAcctLst = New ReconAccounts
        ' Called before MdiParent and Show, so the child receives its account type before its own
        ' Load runs.
        RAcctLst.GetInput("Checking")

        RAcctLst.MdiParent = Form.ActiveForm
        RAcctLst.Show()
    End Sub

    ''' <summary>
    ''' Unlike the other Details buttons, this one has no check for an open window, so each click
    ''' opens another receivables ledger.
    ''' </summary>
    Private Sub cbtDtRec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtDtRec.Click
        'Create the form, and show it.
        Dim AcctLgr As AccountLedger
        ' The leading spaces are part of the heading text passed to the ledger.
        Dim HeadTxt As String = "            Receivables"
        AcctLgr = New AccountLedger("Special", pblReceivablesActID, HeadTxt)
        AcctLgr.MdiParent = Form.ActiveForm
        AcctLgr.Show()
    End Sub

    ''' <summary>
    ''' Same search-then-create pattern as checking, matched on the caption "Credit Accounts" and
    ''' opened with "Credit".
    ''' </summary>
    Private Sub cbtDtCred_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtDtCred.Click
        'view credit balances in ReconAccounts form

        'check if ReconAccounts form for Credit account is already open
        Dim RAcctLst As ReconAccounts

        Dim MDIChild As Form
        For Each MDIChild In Form.ActiveForm.MdiChildren
            If MDIChild.Name = ReconAccounts.Name And MDIChild.Text = "Credit Accounts" Then
                'form is already displayed
                If MDIChild.WindowState = FormWindowState.Minimized Then
                    MDIChild.WindowState = FormWindowState.Normal
                End If
                MDIChild.BringToFront()
                Exit Sub
            End If
        Next

        'if form is not yet displayed
        RAcctLst = New ReconAccounts
        RAcctLst.GetInput("Credit")

        RAcctLst.MdiParent = Form.ActiveForm
        RAcctLst.Show()
    End Sub

    ''' <summary>
    ''' Same pattern for expense category balances, matched on the caption "Expense Categories".
    ''' </summary>
    Private Sub cbtDtBudgAvl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtDtBudgAvl.Click
        'view budget category balances in ReconCategories form

        'check if ReconCategories form for Expense categories is already open
        Dim RCatList As ReconCategories

        Dim MDIChild As Form
        For Each MDIChild In Form.ActiveForm.MdiChildren
            If MDIChild.Name = ReconCategories.Name And MDIChild.Text = "Expense Categories" Then
                'form is already displayed
                If MDIChild.WindowState = FormWindowState.Minimized Then
                    MDIChild.WindowState = FormWindowState.Normal
                End If
                MDIChild.BringToFront()
                Exit Sub
            End If
        Next

        'if form is not yet displayed
        RCatList = New ReconCategories
        RCatList.GetInput("Expense")

        RCatList.MdiParent = Form.ActiveForm
        RCatList.Show()
    End Sub

    Private Sub cbtDtBudgUndInc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtDtBudgUndInc.Click
        'view details of Undistributed income in ReconUndistribInc 

        'check if ReconUndistribInc form is already open
        Dim RUInc As ReconUndistribInc

        Dim MDIChild As Form
        For Each MDIChild In Form.ActiveForm.MdiChildren
            ' Matched by form name alone, so at most one ReconUndistribInc window is reused from
            ' this form.
            If MDIChild.Name = ReconUndistribInc.Name Then
                'form is already displayed
                If MDIChild.WindowState = FormWindowState.Minimized Then
                    MDIChild.WindowState = FormWindowState.Normal
                End If
                MDIChild.BringToFront()
                Exit Sub
            End If
        Next

        'if form is not yet displayed
        RUInc = New ReconUndistribInc

        RUInc.MdiParent = Form.ActiveForm
        RUInc.Show()
    End Sub

    Private Sub cbtDtTBBud_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtDtTBBud.Click
        'view To Be Budgeted Income in ReconTBB form

        'check if ReconTBB form is already open
        Dim RTBB As ReconTBB

        Dim MDIChild As Form
        For Each MDIChild In Form.ActiveForm.MdiChildren
            ' Also matched by name only, so a single ReconTBB window is reused.
            If MDIChild.Name = ReconTBB.Name Then
                'form is already displayed
                If MDIChild.WindowState = FormWindowState.Minimized Then
                    MDIChild.WindowState = FormWindowState.Normal
                End If
                MDIChild.BringToFront()
                Exit Sub
            End If
        Next

        'if form is not yet displayed
        RTBB = New ReconTBB

        RTBB.MdiParent = Form.ActiveForm
        RTBB.Show()
    End Sub


    ''' <summary>
    ''' Double-clicks reuse the Details button handlers with Nothing arguments, which those handlers
    ''' never read; Cash, Current, Early Income and Free have no double-click action.
    ''' </summary>
    Private Sub txbChecking_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txbChecking.DoubleClick
        cbtDtChecking_Click(Nothing, Nothing)
    End Sub
    Private Sub txbReceivables_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txbReceivables.DoubleClick
        cbtDtRec_Click(Nothing, Nothing)
    End Sub
    Private Sub txbCredit_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txbCredit.DoubleClick
        cbtDtCred_Click(Nothing, Nothing)
    End Sub

    Private Sub txbBudgAvail_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txbBudgAvail.DoubleClick
        cbtDtBudgAvl_Click(Nothing, Nothing)
    End Sub

    Private Sub txbBudgUndistr_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txbBudgUndistr.DoubleClick
        cbtDtBudgUndInc_Click(Nothing, Nothing)
    End Sub

    Private Sub txbTBBudget_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txbTBBudget.DoubleClick
        cbtDtTBBud_Click(Nothing, Nothing)
    End Sub


End Class
