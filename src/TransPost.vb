' Posts expense, income and transfer transactions from one entry form, checking the typed fields
' and then writing transaction, account and category lines through PublicRoutines. Load fills the
' combo boxes from the category, income and account arrays in row order, so a combo's
' SelectedIndex also serves as a row index into its array, and it reads all stored descriptions
' into a table for type-ahead. The Leave handlers reformat amounts and keep the first split amount
' and the income allocation in step, and they act only when the field's changed flag is set.
' cbtSave_Click validates the entry, posts it and then calls PTRefresh, which resets every field
' and clears the flags last. On closing, the form warns about unsaved input and refreshes the main
' screen balances if anything was posted.
Imports System.Data.OleDb

Public Class TransPost

    Public Sub New()
        MyBase.New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' One tooltip provider for the whole form; all tips are set once in Load.
    ''' </summary>
    Private tips As New ToolTip
    ''' <summary>
    ''' Index of the combo row flagged as preferred in each list; PTRefresh selects these after
    ''' every save. They stay 0 when no row is flagged, and when several rows are flagged the last
    ''' one in the list wins.
    ''' </summary>
    Dim CatPrefrow As Int32 = 0
    Dim IncPrefrow As Int32 = 0
    Dim ActPrefrow As Int32 = 0
    ''' <summary>
    ''' Rows from PublicRoutines, in the same order as the combo items built from them. Column 0
    ''' holds the ID read with CInt and column 1 the display text. AccountList column 2 is compared
    ''' to "Credit" and IncomeList columns 3 and 4 describe an automatic allocation.
    ''' </summary>
    Dim CategoryList(,) As String
    Dim IncomeList(,) As String
    Dim AccountList(,) As String
    ''' <summary>
    ''' Set by edits to the date, amount, tracking, description, account, category or income source;
    ''' while it is True, ClosingEvent asks before closing.
    ''' </summary>
    Dim newEntries As Boolean
    ''' <summary>
    ''' Changed flags, one per amount field, read by the matching Leave handler so reformatting and
    ''' recalculation happen only after a real edit. ChangeSubAmount clears the amount flag and the
    ''' split flags together.
    ''' </summary>
    Dim AmChanged As Boolean
    Dim SubAm2Changed As Boolean
    Dim SubAm3Changed As Boolean
    Dim SubAm4Changed As Boolean
    Dim SubAm5Changed As Boolean
    Dim ReAmChanged As Boolean
    Dim AllAmChanged As Boolean
    ''' <summary>
    ''' Becomes True once the user leaves the allocation box after editing it. It stops
    ''' cmbIncomeCat_SelectedIndexChanged from overwriting the allocation.
    ''' </summary>
    Dim AllocManAdj As Boolean
    ''' <summary>
    ''' The prefix the user had typed when type-ahead last completed the description; used to tell
    ''' when the user is backspacing through a completion.
    ''' </summary>
    Dim DescrMemory As String
    ''' <summary>
    ''' All stored descriptions with their transaction IDs. DescrView sorts them by ID, highest
    ''' first, so the most recent matching description is offered.
    ''' </summary>
    Dim DescrTable As DataTable
    Dim DescrView As DataView
    ''' <summary>
    ''' True after at least one save, telling ClosingEvent to refresh the main screen balances.
    ''' </summary>
    Dim PostsMade As Boolean
#Region "Init and Close"

    ''' <summary>
    ''' Runs once when the form loads. It fills the combos, remembers the preferred rows, sets
    ''' tooltips, reads descriptions and resets the form. Only then does it subscribe to Activated,
    ''' so the hint message appears after the form is shown.
    ''' </summary>
    Private Sub TransPost_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        PostsMade = False

        'Initialize the category and account combo boxes for the transaction type (income, expense, transfer)
        cmbCategory.Items.Clear()
        cmbSubCategory1.Items.Clear()
        cmbSubCategory2.Items.Clear()
        cmbSubCategory3.Items.Clear()
        cmbSubCategory4.Items.Clear()
        cmbSubCategory5.Items.Clear()
        cmbIncomeCat.Items.Clear()
        cmbAccount.Items.Clear()
        cmbTrgtAcct.Items.Clear()
        ' Every category combo gets the same list in the same order, so one index works for all
        ' six boxes and for CategoryList.
        CategoryList = PublicRoutines.CategoryArray()
        Dim i As Integer = 0
        For i = 0 To CategoryList.GetUpperBound(0)
            cmbCategory.Items.Add(CategoryList(i, 1))
            cmbSubCategory1.Items.Add(CategoryList(i, 1))
            cmbSubCategory2.Items.Add(CategoryList(i, 1))
            cmbSubCategory3.Items.Add(CategoryList(i, 1))
            cmbSubCategory4.Items.Add(CategoryList(i, 1))
            cmbSubCategory5.Items.Add(CategoryList(i, 1))
            If CategoryList(i, 2) = "True" Then CatPrefrow = i
        Next i

        IncomeList = PublicRoutines.IncomeArray()
        For i = 0 To IncomeList.GetUpperBound(0)
            cmbIncomeCat.Items.Add(IncomeList(i, 1))
            If IncomeList(i, 2) = "True" Then IncPrefrow = i
        Next i

        ' In AccountList the preferred flag sits in column 3 rather than column 2.
        AccountList = PublicRoutines.AccountArray(True)
        For i = 0 To AccountList.GetUpperBound(0)
            cmbAccount.Items.Add(AccountList(i, 1))
            cmbTrgtAcct.Items.Add(AccountList(i, 1))
            If AccountList(i, 3) = "True" Then ActPrefrow = i
        Next i

        'Set tooltips for controls
        tips.SetToolTip(rbtExpense, "Normal payment out of funds (or refund as negative amount)")
        tips.SetToolTip(rbtIncome, "Income received, or reimbursement of expenditure")
        tips.SetToolTip(rbtTransfer, "Transfer from one account to another")
        tips.SetToolTip(lblTracking, "Check # or other tracking code (optional)")
        tips.SetToolTip(txbAllocated, "Amount you would like to allocate for budgeting" & vbCr & _
            "Leave blank for automatically allocated income sources")
        tips.SetToolTip(chbVerified, "Check if already appears on bank statement")
        tips.SetToolTip(chbReimburse, "Check if income includes reimbursements for previous loans")
        tips.SetToolTip(chbSubdivide, "Check to apply expense to multiple categories")
        tips.SetToolTip(cbtCalculator, "Calculator (F8)")
        tips.SetToolTip(cbtHelp, "Help documentation")
        ' Hover delay in milliseconds before a tip appears.
        tips.AutomaticDelay = 400

        'Initialize the description table and views
        DescrTable = New DataTable("Descr")
        ' TID holds the transaction ID so the view can sort newest first; Dscr gets the default
        ' column type.
        DescrTable.Columns.Add("TID", Type.GetType("System.Single"))
        DescrTable.Columns.Add("Dscr")
        Dim commandObj As OleDbCommand = New OleDbCommand( _
            "SELECT Trans_ID, Description FROM Transactions", _
            PublicVariables.pblConnectionObject)
        Dim readerObj As OleDbDataReader = Nothing
        Dim drowTemp As DataRow
        ' The shared connection is opened here and closed in Finally, so it is closed again even
        ' when reading throws.
        PublicVariables.pblConnectionObject.Open()
        Try
            readerObj = commandObj.ExecuteReader()
            Do While readerObj.Read
                drowTemp = DescrTable.NewRow
                drowTemp("TID") = readerObj.GetValue(0)
                drowTemp("Dscr") = readerObj.GetString(1)
                DescrTable.Rows.Add(drowTemp)
            Loop
        Finally
            ' The reader is closed before the connection. readerObj is still Nothing if
            ' ExecuteReader threw, hence the check.
            If readerObj IsNot Nothing Then readerObj.Close()
            PublicVariables.pblConnectionObject.Close()
        End Try
        ' DefaultView is the one view the type-ahead handler reuses. Sorting by TID DESC puts the
        ' latest transaction's description first among matches.
        DescrView = DescrTable.DefaultView
        DescrView.Sort = "TID DESC"

        'Set postrans form to refresh state
        PTRefresh()

        'Run following to set "welcome message" feature in a sub
        'Only after load will that sub run
        AddHandler Me.Activated, AddressOf PostTrans_Activated

    End Sub

    ''' <summary>
    ''' Shows at most one hint each time the form opens, based on a counter kept in the user
    ''' settings file. The handler removes itself first, so later activations, such as returning
    ''' from a dialog, do nothing. A stored count of 0, or an unreadable one, gives PostNum 1 and
    ''' the welcome text; a stored 3 gives 4 and the transfer notes. Once 4 is stored, PostNum
    ''' becomes 5, no case matches and nothing is written, so the counter stays at 4 and no message
    ''' appears again.
    ''' </summary>
    Private Sub PostTrans_Activated(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim PostNum As Int32

        RemoveHandler Me.Activated, AddressOf PostTrans_Activated

        'Read counter for number of posts made from settings file
        Dim cReadValue As String = _
            PublicRoutines.ReadSettingsFile("PostCount", _
            PublicVariables.pblVersionName, _
            SettingsTypeConstant.POSTCOUNTER, _
            PublicVariables.pblUsrConfigFile)

        'Add 1 to number read
        If IsNumeric(cReadValue) Then
            ' The counter advances once per opening of this form, not per saved transaction,
            ' because it is read and written on activation.
            PostNum = CInt(cReadValue) + 1
        Else
            PostNum = 1
        End If

        'Put up messages as necessary
        Select Case PostNum
            ' Each case that runs writes the new count back, so the same message is not shown on
            ' the next opening.
            Case 1
                'First time user is posting, welcome
                MsgBox("Welcome to the transaction entry form.  Here are some pointers to" & vbLf & _
                    "make transaction entry as fast as possible:" & vbLf & vbLf & _
                    "**  Use the tab key to advance from one field to the next." & vbLf & _
                    "**  For dates you can type month and day only (example: 10/5)." & vbLf & _
                    "**  In the date field click E, I, or T to change transaction type." & vbLf & _
                    "**  Use the type-ahead functionality in the Description field." & vbLf & _
                    "**  In the Account and Category fields type the first letter of the" & vbLf & _
                    "      desired account or category to jump to items with that letter." & vbLf & _
                    "**  Use the Enter key to save each transaction." & vbLf & _
                    "**  The calculator is available to make calculations for the" & vbLf & _
                    "      Amount field.  Clicking OK will capture the result." & vbLf & _
                    "**  Right-click on any field for help." & vbLf & vbLf & _
                    "**  If you need to enter a lot of transactions, try the transaction" & vbLf & _
                    "      import functionality through the menu path..." & vbLf & _
                    "      Transactions->Import Transactions.", _
                    MsgBoxStyle.Information, "Post Transaction Welcome")
                PublicRoutines.UpdateSettingsFile("PostCount", _
                    PublicVariables.pblVersionName, PostNum.ToString, _
                    SettingsTypeConstant.POSTCOUNTER, False, PublicVariables.pblUsrConfigFile)

            ' The second and third openings only advance the counter, so the transfer notes wait
            ' until the fourth opening.
            Case 2, 3
                'Chill here, nothing else
                PublicRoutines.UpdateSettingsFile("PostCount", _
                    PublicVariables.pblVersionName, PostNum.ToString, _
                    SettingsTypeConstant.POSTCOUNTER, False, PublicVariables.pblUsrConfigFile)

            Case 4
                'Talk about transfers
                MsgBox("Special notes about Transfers:" & vbLf & vbLf & _
                    "The Transfer transaction type is used to enter movements of funds" & vbLf & _
                    "from one account to another.  When you transfer between accounts," & vbLf & _
                    "there is no need to assign a budget category, because no expense" & vbLf & _
                    "is being made, and the funds are still in your posession." & vbLf & vbLf & _
                    "There are two special transfer cases that are not intuitive:" & vbLf & _
                    "1.  Cash withdrawals from your bank account should generally be" & vbLf & _
                    "      entered as transfers from the bank account to the cash account." & vbLf & _
                    "      They are not expenses because the money is still in your" & vbLf & _
                    "      wallet and available for spending." & vbLf & _
                    "2.  Payments to pay down your credit card balance generally should" & vbLf & _
                    "      be entered as transfers from your bank account to your credit" & vbLf & _
                    "      card account.  They are not expenses because you are just" & vbLf & _
                    "      paying off debt that has already been budgeted.  The credit" & vbLf & _
                    "      card charges were already entered as normal expenses.", _
                    MsgBoxStyle.Information, "Post Transaction - Helpful Hints")
                PublicRoutines.UpdateSettingsFile("PostCount", _
                    PublicVariables.pblVersionName, PostNum.ToString, _
                    SettingsTypeConstant.POSTCOUNTER, False, PublicVariables.pblUsrConfigFile)

        End Select

    End Sub

    ''' <summary>
    ''' Returns the form to a blank entry state, after Load and after each save. Many assignments
    ''' below raise the form's TextChanged, SelectedIndexChanged and CheckedChanged handlers, which
    ''' set the changed flags and newEntries. For that reason the flag resets come after all control
    ''' assignments; moving them earlier would leave a fresh form looking edited.
    ''' </summary>
    Private Sub PTRefresh()
        ' Checking Expense runs rbtExpIncTran_Change, which restores the expense layout.
        rbtExpense.Checked = True
        ' The same format txbDocDate_Leave writes back after an edit.
        txbDocDate.Text = Format(Today, "M/d/yyyy")
        txbAmount.Text = ""
        txbDescription.Text = ""
        txbTracking.Text = ""
        chbSubdivide.Checked = False
        chbVerified.Checked = False
        chbReimburse.Checked = False
        txbReimbAmt.Text = ""
        txbSubAmount1.Text = ""
        txbSubAmount2.Text = ""
        txbSubAmount3.Text = ""
        txbSubAmount4.Text = ""
        txbSubAmount5.Text = ""
        ' Source and target accounts both start on the preferred account; rbtExpIncTran_Change
        ' moves the target when Transfer is chosen.
        cmbAccount.SelectedIndex = ActPrefrow
        cmbTrgtAcct.SelectedIndex = ActPrefrow
        cmbCategory.SelectedIndex = CatPrefrow
        cmbSubCategory1.SelectedIndex = CatPrefrow
        cmbSubCategory2.SelectedIndex = CatPrefrow
        cmbSubCategory3.SelectedIndex = CatPrefrow
        cmbSubCategory4.SelectedIndex = CatPrefrow
        cmbSubCategory5.SelectedIndex = CatPrefrow
        txbDocDate.Focus()
        DescrMemory = ""
        txbAllocated.Text = ""
        cmbIncomeCat.SelectedIndex = IncPrefrow
        AmChanged = False
        SubAm2Changed = False
        SubAm3Changed = False
        SubAm4Changed = False
        SubAm5Changed = False
        AllAmChanged = False
        ReAmChanged = False
        AllocManAdj = False
        newEntries = False
    End Sub

#End Region

#Region "Closure Control Methods"

    ''' <summary>
    ''' Opens the user manual at the posting chapter as a modal dialog.
    ''' </summary>
    Private Sub cbtHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtHelp.Click
        Dim hw As HelpView
        hw = New HelpView("UserManual", "3. Posting Transactions")
        hw.MinimizeBox = False
        hw.ShowDialog()
    End Sub

    Private Sub cbtClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtClose.Click
        Me.Close()
    End Sub

#Region "Save Method"

    ''' <summary>
    ''' Validates the entry, posts it, adds its description to the type-ahead table and resets the
    ''' form. Each failed check shows a message, usually focuses the field at fault, and exits
    ''' before anything is posted. The PublicRoutines Post calls run only after all checks for the
    ''' chosen type have passed.
    ''' </summary>
    Private Sub cbtSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtSave.Click
        ' IDs for the new rows are fetched before any check. Split expenses and linked lines count
        ' up from these for their further rows.
        Dim TransID As Int32 = PublicRoutines.GetNewID("Transactions")
        Dim CategoryID As Int32 = PublicRoutines.GetNewID("Trans_Category")
        Dim AccountID As Int32 = PublicRoutines.GetNewID("Trans_Account")
        Dim TransType As String
        If rbtExpense.Checked Then
            TransType = "Expense"
        ElseIf rbtIncome.Checked Then
            TransType = "Income"
        ElseIf rbtTransfer.Checked Then
            TransType = "Transfer"
        Else
            MsgBox("No transaction type selected", , "Invalid operation")
            Exit Sub
        End If

        Dim tdoc As Date
        ' The date is parsed here as well as in txbDocDate_Leave; the save stops before posting if
        ' it fails.
        If IsDate(txbDocDate.Text) Then
            tdoc = CDate(txbDocDate.Text)
        Else
            MsgBox("You must enter a valid date.", , "Invalid entry")
            txbDocDate.Focus()
            Exit Sub
        End If

        Dim tamt As Decimal
        Dim tdscr As String
        Dim tveri As Boolean
        Dim trac2 As String
        Dim tact As String
        Dim tactid As Int32
        Dim tactsid As String
        Dim trgid As Int32
        Dim tcat As Int32
        Dim tcatbid As Int32
        Dim tcatid(5) As Int32
        Dim tacid(5) As Decimal

        'Check that the date entered is within a realistic range
        Dim ts As TimeSpan = tdoc.Subtract(Today)
        ' Dates more than 250 days before or after today need confirmation. For example, a date
        ' 300 days back gives ts.Days = -300, whose absolute value exceeds 250.
        If Math.Abs(ts.Days) > 250 Then
            If MsgBox("Are you sure you want to post the transaction for " & Format(tdoc, "M/d/yyyy") & "?", MsgBoxStyle.YesNo, "Check Date (more than 8 months in past)") = MsgBoxResult.No Then Exit Sub
        End If

        'Check that amount is not zero and is numeric
        If IsNumeric(txbAmount.Text) Then
            tamt = CDec(txbAmount.Text)
        Else
            MsgBox("Amount must be a numeric value.", , "Invalid entry")
            txbAmount.Focus()
            Exit Sub
        End If

        'Check negative entry on user option
        If tamt < 0 And PublicVariables.pblWarnNegExp = True Then
            Dim NegExpForm As New CheckNegExp
            NegExpForm.GetInput(TransType)
            NegExpForm.ShowDialog()
            If NegExpForm.DialogResult = DialogResult.No Then
                'user chose not to follow through with posting
                txbAmount.Focus()
                Exit Sub
            End If
        End If

        'Check that amount is not too large value for money
        If tamt < -999999999999D Or tamt > 999999999999D Then
            MsgBox("Amount is too large.  Maximum amount is +/- 999,999,999,999.", MsgBoxStyle.Critical, "Invalid entry")
            txbAmount.Focus()
            Exit Sub
        End If

        'Check that description is entered
        tdscr = txbDescription.Text
        ' Description is the only required text field; the tracking code may be empty.
        If tdscr = "" Then
            MsgBox("Enter a description.", , "Invalid entry")
            txbDescription.Focus()
            Exit Sub
        End If

        tveri = chbVerified.Checked
        trac2 = txbTracking.Text
        ' cmbAccount.SelectedIndex indexes AccountList directly because the combo was filled from
        ' it in order. tactsid takes column 2, which the income branch compares to Credit.
        tact = CStr(cmbAccount.SelectedItem)
        tactid = CInt(AccountList(cmbAccount.SelectedIndex, 0))
        tactsid = AccountList(cmbAccount.SelectedIndex, 2)
        Select Case TransType
            Case "Expense"
                'select debts or savings by default
                tcatbid = PublicVariables.pblOtherDebtActID
                If chbSubdivide.Checked = False Then
                    tcat = CInt(CategoryList(cmbCategory.SelectedIndex, 0))
                    If tcat = PublicVariables.pblFreeCatID Then
                        If MsgBox("Are you sure this expense should not be budgeted?" & vbLf & vbLf & _
                        "Anything assigned to the 'Free' Category will be not be budgeted and will reduce Free Assets.", MsgBoxStyle.YesNo, "Check Free") = MsgBoxResult.No Then
                            cmbCategory.Focus()
                            Exit Sub
                        End If
                    End If
                    ' For the debt payment category the user must choose which account receives
                    ' the payment; cancelling that dialog abandons the save.
                    If tcat = PublicVariables.pblDebtPayCatID Then
                        'If debt payments appropriated, select account used to pay off debt
                        If tactid = PublicVariables.pblOtherDebtActID Then
                            If MsgBox("Are you sure you want to pay off debt with the 'Other Debt' account?", MsgBoxStyle.YesNo, "Check Other Debt") = MsgBoxResult.No Then
                                cmbAccount.Focus()
                                Exit Sub
                            End If
                        End If
                        Dim DebtForm As New DebtPaymentAccount(tcatbid)
                        DebtForm.ShowDialog()
                        If DebtForm.DialogResult = DialogResult.Cancel Then Exit Sub
                        tcatbid = DebtForm.PayToActID
                    End If
                    'Do the regular single entry simple expense
                    PublicRoutines.PostTr(TransID, TransType, tdoc, tdscr, "")
                    PublicRoutines.PostAc(AccountID, TransID, tactid, -tamt, trac2, tveri, 1)
                    PublicRoutines.PostCat(CategoryID, TransID, tcat, tamt)
                    ' Loan and debt payment categories also need a second account line with ID
                    ' AccountID + 1, tied to the category line through CategoryID. A loan puts
                    ' -tamt on receivables; a debt payment puts +tamt on the chosen debt account.
                    If tcat = PublicVariables.pblLoanCatID Then
                        PublicRoutines.PostAc(AccountID + 1, TransID, _
                            PublicVariables.pblReceivablesActID, -tamt, "", False, CategoryID)
                    ElseIf tcat = PublicVariables.pblDebtPayCatID Then
                        PublicRoutines.PostAc(AccountID + 1, TransID, tcatbid, tamt, "", False, CategoryID)
                    End If
                ElseIf chbSubdivide.Checked = True Then
                    ' The five split categories are read by index from CategoryList. Rows whose
                    ' amount ends up zero are skipped when posting, so the preferred category left
                    ' in unused rows is never posted.
                    tcatid(0) = CInt(CategoryList(cmbSubCategory1.SelectedIndex, 0))
                    tcatid(1) = CInt(CategoryList(cmbSubCategory2.SelectedIndex, 0))
                    tcatid(2) = CInt(CategoryList(cmbSubCategory3.SelectedIndex, 0))
                    tcatid(3) = CInt(CategoryList(cmbSubCategory4.SelectedIndex, 0))
                    tcatid(4) = CInt(CategoryList(cmbSubCategory5.SelectedIndex, 0))
                    Dim catFreeTrack As Int32
                    Dim debtTrack As Boolean = False
                    ' Each split row with the Free category asks separately; a No on any of them
                    ' cancels the whole save before anything is written.
                    For catFreeTrack = 0 To 4
                        'Get confirmation if posting to Free Assets
                        If tcatid(catFreeTrack) = PublicVariables.pblFreeCatID Then
                            If MsgBox("Are you sure a portion of this expense should not be budgeted?" & vbLf & vbLf & _
                            "Anything assigned to the 'Free' Category will be not be budgeted and will reduce Free Assets.", MsgBoxStyle.YesNo, "Check Free") = MsgBoxResult.No Then
                                cmbSubCategory1.Focus()
                                Exit Sub
                            End If
                        End If
                        ' debtTrack limits the debt payment dialog to the first split row with
                        ' that category; every debt payment row then uses the same tcatbid.
                        If tcatid(catFreeTrack) = PublicVariables.pblDebtPayCatID And debtTrack = False Then
                            'If debt payments appropriated, select account used to pay off debt
                            If tactid = PublicVariables.pblOtherDebtActID Then
                                If MsgBox("Are you sure you want to pay off debt with the 'Other Debt' account?", MsgBoxStyle.YesNo, "Check Other Debt") = MsgBoxResult.No Then
                                    cmbAccount.Focus()
                                    Exit Sub
                                End If
                            End If
                            Dim DebtForm As New DebtPaymentAccount(tcatbid)
                            DebtForm.ShowDialog()
                            If DebtForm.DialogResult = DialogResult.Cancel Then
                                Exit Sub
                            Else
                                debtTrack = True
                                tcatbid = DebtForm.PayToActID
                            End If
                        End If
                    Next

                    'Check strings for null values, add values, convert, and post
                    If (txbSubAmount2.Text = "" Or IsNumeric(txbSubAmount2.Text)) And _
                        (txbSubAmount3.Text = "" Or IsNumeric(txbSubAmount3.Text)) And _
                        (txbSubAmount4.Text = "" Or IsNumeric(txbSubAmount4.Text)) And _
                        (txbSubAmount5.Text = "" Or IsNumeric(txbSubAmount5.Text)) Then
                        ChangeSubAmount()
                        If txbSubAmount1.Text <> "" Then tacid(0) = CDec(txbSubAmount1.Text)
                        If txbSubAmount2.Text <> "" Then tacid(1) = CDec(txbSubAmount2.Text)
                        If txbSubAmount3.Text <> "" Then tacid(2) = CDec(txbSubAmount3.Text)
                        If txbSubAmount4.Text <> "" Then tacid(3) = CDec(txbSubAmount4.Text)
                        If txbSubAmount5.Text <> "" Then tacid(4) = CDec(txbSubAmount5.Text)
                    Else
                        MsgBox("Category allocation amounts must be numeric values.", , "Invalid entry")
                        txbSubAmount2.Focus()
                        Exit Sub
                    End If
                    ' Posting starts only after all split checks and prompts, so a cancelled
                    ' prompt leaves nothing posted.
                    PublicRoutines.PostTr(TransID, TransType, tdoc, tdscr, "")
                    PublicRoutines.PostAc(AccountID, TransID, tactid, -tamt, trac2, tveri, 1)

                    'Post the category and account info
                    For catFreeTrack = 0 To 4
                        If tacid(catFreeTrack) <> 0 Then
                            'Post the category line
                            PublicRoutines.PostCat(CategoryID, TransID, tcatid(catFreeTrack), tacid(catFreeTrack))
                            'Post account lines
                            If tcatid(catFreeTrack) = PublicVariables.pblLoanCatID Then
                                AccountID = AccountID + 1
                                PublicRoutines.PostAc(AccountID, TransID, PublicVariables.pblReceivablesActID, -tacid(catFreeTrack), "", False, CategoryID)
                            ElseIf tcatid(catFreeTrack) = PublicVariables.pblDebtPayCatID Then
                                AccountID = AccountID + 1
                                PublicRoutines.PostAc(AccountID, TransID, tcatbid, tacid(catFreeTrack), "", False, CategoryID)
                            End If
                            CategoryID = CategoryID + 1
                        End If
                    Next
                Else
                    Exit Select
                End If
            Case "Income"
                'Error checking for entry
                If tactsid = "Credit" Or tactid = PublicVariables.pblOtherDebtActID Then
                    If MsgBox("Are you sure you want to post income to a credit account?" & vbLf & "This should only be used if paying debts directly with income.", MsgBoxStyle.YesNo, "Check account") = MsgBoxResult.No Then
                        cmbAccount.Focus()
                        Exit Sub
                    End If
                End If
                ' treim stays 0 unless the reimbursement box is checked, and a checked box with a
                ' blank or zero amount is rejected below.
                Dim treim As Decimal = 0
                If chbReimburse.Checked = True Then
                    If txbReimbAmt.Text = "" Then
                        treim = 0
                    ElseIf IsNumeric(txbReimbAmt.Text) Then
                        treim = CDec(txbReimbAmt.Text)
                    Else
                        MsgBox("Reimbursement amount must be a numeric value.", , "Invalid entry")
                        txbReimbAmt.Focus()
                        Exit Sub
                    End If
                    ' With an amount of 500, a reimbursement of 600 is rejected as too large, -50
                    ' differs in sign and asks for confirmation, and 0 asks for an amount.
                    If treim = 0 Then
                        MsgBox("Reimbursement option selected, but no reimbursement amount entered.", , "Missing reimbursement")
                        txbReimbAmt.Focus()
                        Exit Sub
                    ElseIf Math.Abs(treim) > Math.Abs(tamt) Then
                        MsgBox("Reimbursement amount cannot be greater than transaction amount.", , "Invalid entry")
                        txbReimbAmt.Focus()
                        Exit Sub
                    ElseIf Math.Sign(treim) <> Math.Sign(tamt) Then
                        If MsgBox("Are you sure you want to post a negative reimbursement?", MsgBoxStyle.YesNo, "Check reimbursement") = MsgBoxResult.No Then
                            txbReimbAmt.Focus()
                            Exit Sub
                        End If
                    End If
                End If
                ' The allocation is optional; a blank box leaves tallo at 0, and no allotment is
                ' posted.
                Dim tallo As Decimal = 0
                Dim tmes As String
                If txbAllocated.Text <> "" Then
                    If IsNumeric(txbAllocated.Text) Then
                        tallo = CDec(txbAllocated.Text)
                    Else
                        MsgBox("Allocated amount must be a numeric value.", , "Invalid entry")
                        txbAllocated.Focus()
                        Exit Sub
                    End If
                    ' The allocation must share the income's sign and, together with the
                    ' reimbursement, stay within the amount. With 500 income and 100 reimbursed,
                    ' 450 is rejected because 550 exceeds 500, while 400 passes.
                    If (Math.Sign(tallo) <> Math.Sign(tamt)) And tallo <> 0 And tamt <> 0 Then
                        MsgBox("The sign of the allocation amount must be the same as the sign of the income.", , "Incorrect sign")
                        txbAllocated.Focus()
                        Exit Sub
                    ElseIf Math.Abs(tallo + treim) > Math.Abs(tamt) Then
                        tmes = ""
                        If treim <> 0 Then tmes = " plus reimbursement amount"
                        MsgBox("Allocation amount" & tmes & " cannot be greater than transaction amount.", , "Invalid entry")
                        txbAllocated.Focus()
                        Exit Sub
                    End If
                    ' tcatbid is set only when an allocation was typed, which is also the only way
                    ' tallo can be nonzero for PostAllotment below.
                    tcatbid = CInt(IncomeList(cmbIncomeCat.SelectedIndex, 0))
                    ' A nonzero column 3 marks a source with automatic allocation; column 4
                    ' supplies the wording shown in the prompt.
                    If CDec(IncomeList(cmbIncomeCat.SelectedIndex, 3)) <> 0 And tallo <> 0 Then
                        If MsgBox("This income source has an automatic " & _
                            IncomeList(cmbIncomeCat.SelectedIndex, 4) & " allocation." & _
                            "  Are you sure you want to post an additional manual allocation?", _
                            MsgBoxStyle.YesNo, "Allocation check") = MsgBoxResult.No Then
                            cmbIncomeCat.Focus()
                            Exit Sub
                        End If
                    End If
                End If

                'Post the transaction in 3 tables accordingly
                PublicRoutines.PostTr(TransID, TransType, tdoc, tdscr, "")
                ' Income posts the full amount to the account but only the part that is not
                ' reimbursed to the income category. The reimbursed part goes to receivables on a
                ' second account line linked to the category line. For 500 with 100 reimbursed:
                ' account +500, category 400, receivables 100.
                PublicRoutines.PostAc(AccountID, TransID, tactid, tamt, trac2, tveri, 1)
                PublicRoutines.PostCat(CategoryID, TransID, PublicVariables.pblIncomeCatID, tamt - treim)
                If treim <> 0 Then PublicRoutines.PostAc(AccountID + 1, TransID, PublicVariables.pblReceivablesActID, treim, "", False, CategoryID)

                'Post any allocated funds
                If tallo <> 0 Then PublicRoutines.PostAllotment(tcatbid, tdoc, tallo, TransID)

            Case "Transfer"
                ' The target index also indexes AccountList because cmbTrgtAcct was filled from
                ' the same rows.
                trgid = CInt(AccountList(cmbTrgtAcct.SelectedIndex, 0))
                'error checking
                If trgid = tactid Then
                    If MsgBox("Are you sure you want to transfer to and from the same account?", MsgBoxStyle.YesNo, "Check transfer account") = MsgBoxResult.No Then
                        cmbTrgtAcct.Focus()
                        Exit Sub
                    End If
                End If

                'post transaction to database
                PublicRoutines.PostTr(TransID, TransType, tdoc, tdscr, "")
                ' A transfer has no category line. The source gets -tamt with the tracking code
                ' and verified flag; the target gets +tamt with neither.
                PublicRoutines.PostAc(AccountID, TransID, tactid, -tamt, trac2, tveri, 1)
                PublicRoutines.PostAc(AccountID + 1, TransID, trgid, tamt, "", False, 2)

        End Select

        PostsMade = True

        'Update descr table for type-ahead functionality
        Dim ntempDr As DataRow
        ' The new description is added to the in-memory table, so type-ahead offers it at once
        ' without reading the database again.
        ntempDr = DescrTable.NewRow
        ntempDr("TID") = TransID
        ntempDr("Dscr") = tdscr
        DescrTable.Rows.Add(ntempDr)

        'Refresh the new transaction form
        PTRefresh()

    End Sub

#End Region

    ''' <summary>
    ''' Asks before discarding unsaved input: OK lets the form close, and Cancel sets e.Cancel. When
    ''' anything was posted, the main screen's balances are refreshed here.
    ''' </summary>
    Private Sub ClosingEvent(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If newEntries Then
            If MsgBox("Anything entered after clicking Save will be lost.  Click OK to continue without saving.", MsgBoxStyle.OkCancel, "Warning") = MsgBoxResult.Cancel Then
                e.Cancel = True
            End If
        End If
        If PostsMade = True Then
            My.Forms.MainScreen.UpdateBalances()
        End If
    End Sub

#End Region

#Region "Form Control Methods"

    ''' <summary>
    ''' Handles all three type buttons and rebuilds the layout from whichever one is now checked.
    ''' Transfers show a target account and hide categories. Income shows the income source,
    ''' reimbursement and allocation fields. Expenses show either the single category or the split
    ''' rows.
    ''' </summary>
    Private Sub rbtExpIncTran_Change(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtExpense.CheckedChanged, rbtIncome.CheckedChanged, rbtTransfer.CheckedChanged
        'Make form mods per transaction type that have or do not have categories
        If rbtTransfer.Checked = True Then
            chbSubdivide.Visible = False
            cmbCategory.Visible = False
            lblCategory.Visible = False
            txbSubAmount1.Visible = False
            txbSubAmount2.Visible = False
            txbSubAmount3.Visible = False
            txbSubAmount4.Visible = False
            txbSubAmount5.Visible = False
            cmbSubCategory1.Visible = False
            cmbSubCategory2.Visible = False
            cmbSubCategory3.Visible = False
            cmbSubCategory4.Visible = False
            cmbSubCategory5.Visible = False
            cmbTrgtAcct.Visible = True
            lblTrgtAcct.Visible = True
            lblAccount.Text = "Transfer From Account"
            ' When source and target match, a different target is picked. A non-cash source gets
            ' the cash account. A cash source gets the preferred account, or row 0 if cash is
            ' itself the preferred account. For example, with both on the preferred bank row, the
            ' target moves to the cash row; if no cash row exists, the target is left as it is.
            If cmbAccount.SelectedIndex = cmbTrgtAcct.SelectedIndex Then
                If AccountList(cmbAccount.SelectedIndex, 0) = PublicVariables.pblCashActID.ToString Then
                    If cmbAccount.SelectedIndex <> ActPrefrow Then
                        cmbTrgtAcct.SelectedIndex = ActPrefrow
                    Else
                        cmbTrgtAcct.SelectedIndex = 0
                    End If
                Else
                    'select the cash account
                    Dim i As Int32
                    For i = 0 To AccountList.GetUpperBound(0)
                        If AccountList(i, 0) = PublicVariables.pblCashActID.ToString Then
                            cmbTrgtAcct.SelectedIndex = i
                            Exit For
                        End If
                    Next i
                End If
            End If
            chbReimburse.Visible = False
            lblReimbAmt.Visible = False
            txbReimbAmt.Visible = False
            cmbIncomeCat.Visible = False
            lblIncomeCat.Visible = False
            txbAllocated.Visible = False
            lblAllocated.Visible = False
        ElseIf rbtIncome.Checked = True Then
            chbSubdivide.Visible = False
            cmbCategory.Visible = False
            lblCategory.Visible = False
            txbSubAmount1.Visible = False
            txbSubAmount2.Visible = False
            txbSubAmount3.Visible = False
            txbSubAmount4.Visible = False
            txbSubAmount5.Visible = False
            cmbSubCategory1.Visible = False
            cmbSubCategory2.Visible = False
            cmbSubCategory3.Visible = False
            cmbSubCategory4.Visible = False
            cmbSubCategory5.Visible = False
            cmbTrgtAcct.Visible = False
            lblTrgtAcct.Visible = False
            lblAccount.Text = "Account"
            chbReimburse.Visible = True
            ' Toggling the box off and on raises chbReimburse_CheckedChanged, which shows the
            ' reimbursement field again and moves focus to it.
            If chbReimburse.Checked = True Then
                chbReimburse.Checked = False
                chbReimburse.Checked = True
            End If
            cmbIncomeCat.Visible = True
            lblIncomeCat.Visible = True
            txbAllocated.Visible = True
            lblAllocated.Visible = True
        ElseIf rbtExpense.Checked = True Then
            'Expense
            chbSubdivide.Visible = True
            ' The double toggle leaves chbSubdivide as it was but raises CheckedChanged, whose
            ' handler shows either the single category or the split rows.
            If chbSubdivide.Checked = False Then
                chbSubdivide.Checked = True
                chbSubdivide.Checked = False
            Else
                chbSubdivide.Checked = False
                chbSubdivide.Checked = True
            End If
            lblCategory.Visible = True
            cmbTrgtAcct.Visible = False
            lblTrgtAcct.Visible = False
            lblAccount.Text = "Account"
            chbReimburse.Visible = False
            lblReimbAmt.Visible = False
            txbReimbAmt.Visible = False
            cmbIncomeCat.Visible = False
            lblIncomeCat.Visible = False
            txbAllocated.Visible = False
            lblAllocated.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Switching to split view copies the single category into the first split row and recomputes
    ''' its amount as the remainder. Switching back copies the first split category to the single
    ''' box. The first amount is read-only because ChangeSubAmount writes it.
    ''' </summary>
    Private Sub chbSubdivide_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chbSubdivide.CheckedChanged
        'Change visible controls per subdivide checkbox
        If chbSubdivide.Checked = True Then
            ChangeSubAmount()
            cmbSubCategory1.SelectedIndex = cmbCategory.SelectedIndex
            txbSubAmount1.ReadOnly = True
            cmbCategory.Visible = False
            txbSubAmount1.Visible = True
            txbSubAmount2.Visible = True
            txbSubAmount3.Visible = True
            txbSubAmount4.Visible = True
            txbSubAmount5.Visible = True
            cmbSubCategory1.Visible = True
            cmbSubCategory2.Visible = True
            cmbSubCategory3.Visible = True
            cmbSubCategory4.Visible = True
            cmbSubCategory5.Visible = True
        Else
            cmbCategory.SelectedIndex = cmbSubCategory1.SelectedIndex
            cmbCategory.Visible = True
            txbSubAmount1.Visible = False
            txbSubAmount2.Visible = False
            txbSubAmount3.Visible = False
            txbSubAmount4.Visible = False
            txbSubAmount5.Visible = False
            cmbSubCategory1.Visible = False
            cmbSubCategory2.Visible = False
            cmbSubCategory3.Visible = False
            cmbSubCategory4.Visible = False
            cmbSubCategory5.Visible = False
        End If
    End Sub

    Private Sub txbDocDate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txbDocDate.KeyDown
        Select Case e.KeyCode
            Case Keys.E
                e.SuppressKeyPress = True
                rbtExpense.Checked = True
            Case Keys.I
                e.SuppressKeyPress = True
                rbtIncome.Checked = True
            Case Keys.T
                e.SuppressKeyPress = True
                rbtTransfer.Checked = True
        End Select
    End Sub

    ''' <summary>
    ''' F8 in the amount box opens the calculator through its button.
    ''' </summary>
    Private Sub txbAmount_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txbAmount.KeyDown
        Select Case e.KeyCode
            Case Keys.F8
                cbtCalculator.PerformClick()
        End Select
    End Sub

    ''' <summary>
    ''' Selecting the whole content on focus lets a new value replace the old one as it is typed;
    ''' the boxes below do the same.
    ''' </summary>
    Private Sub txbDocDate_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txbDocDate.GotFocus
        txbDocDate.SelectAll()
    End Sub

    Private Sub txbAmount_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txbAmount.GotFocus
        txbAmount.SelectAll()
    End Sub

    Private Sub txbSubAmount2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txbSubAmount2.GotFocus
        txbSubAmount2.SelectAll()
    End Sub

    Private Sub txbSubAmount3_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txbSubAmount3.GotFocus
        txbSubAmount3.SelectAll()
    End Sub

    Private Sub txbSubAmount4_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txbSubAmount4.GotFocus
        txbSubAmount4.SelectAll()
    End Sub

    Private Sub txbSubAmount5_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txbSubAmount5.GotFocus
        txbSubAmount5.SelectAll()
    End Sub

    Private Sub txbAllocated_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txbAllocated.GotFocus
        txbAllocated.SelectAll()
    End Sub

    Private Sub txbReimbAmt_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txbReimbAmt.GotFocus
        txbReimbAmt.SelectAll()
    End Sub

    ''' <summary>
    ''' Of the amount boxes, only this one also sets newEntries; the others only flag their Leave
    ''' handlers.
    ''' </summary>
    Private Sub txbAmount_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txbAmount.TextChanged
        AmChanged = True
        newEntries = True
    End Sub

    Private Sub txbSubAmount2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txbSubAmount2.TextChanged
        SubAm2Changed = True
    End Sub

    Private Sub txbSubAmount3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txbSubAmount3.TextChanged
        SubAm3Changed = True
    End Sub

    Private Sub txbSubAmount4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txbSubAmount4.TextChanged
        SubAm4Changed = True
    End Sub

    Private Sub txbSubAmount5_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txbSubAmount5.TextChanged
        SubAm5Changed = True
    End Sub

    Private Sub txbAllocated_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txbAllocated.TextChanged
        AllAmChanged = True
    End Sub

    Private Sub txbReimbAmt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txbReimbAmt.TextChanged
        ReAmChanged = True
    End Sub

    ''' <summary>
    ''' Rewrites any date IsDate accepts, including a short form like 10/5, as M/d/yyyy; an invalid
    ''' date sends focus back to the box.
    ''' </summary>
    Private Sub txbDocDate_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txbDocDate.Leave
        If IsDate(txbDocDate.Text) Then
            txbDocDate.Text = Format(CDate(txbDocDate.Text), "M/d/yyyy")
        Else
            MsgBox("You must enter a valid date.", , "Invalid entry")
            txbDocDate.Focus()
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Runs only after an edit. A numeric amount is rewritten as currency, and for income the
    ''' allocation is kept within the amount minus the reimbursement. ChangeSubAmount runs last
    ''' because the reformat itself raises TextChanged and sets AmChanged again, and ChangeSubAmount
    ''' clears it.
    ''' </summary>
    Private Sub txbAmount_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txbAmount.Leave
        If AmChanged = True Then
            If txbAmount.Text = "" Then
                'Let null entry pass through
            ElseIf IsNumeric(txbAmount.Text) Then
                txbAmount.Text = Format(CDec(txbAmount.Text), "c")
                If rbtIncome.Checked = True Then
                    Dim tmpallc As Decimal = 0
                    Dim tmpreim As Decimal = 0
                    If chbReimburse.Checked = True And IsNumeric(txbReimbAmt.Text) Then
                        tmpreim = CDec(txbReimbAmt.Text)
                    End If
                    If IsNumeric(txbAllocated.Text) Then tmpallc = CDec(txbAllocated.Text)
                    ' With no allocation yet and no automatic allocation on the source, the
                    ' allocation defaults to the amount less the reimbursement, never below 0.
                    ' Otherwise the existing allocation is capped at that figure. With 500 income
                    ' and 100 reimbursed, blank becomes 400, 450 becomes 400 and 300 stays 300.
                    If tmpallc = 0 And CDec(IncomeList(cmbIncomeCat.SelectedIndex, 3)) = 0 Then
                        txbAllocated.Text = Format(Math.Max(0, CDec(txbAmount.Text) - tmpreim), "c")
                    Else
                        txbAllocated.Text = Format(Math.Min(tmpallc, Math.Max(0, CDec(txbAmount.Text) - tmpreim)), "c")
                    End If
                End If
            Else
                ' Invalid text leaves AmChanged set, so the check runs again on the next Leave.
                MsgBox("Amount must be a numeric value.", , "Invalid entry")
                txbAmount.Focus()
                Exit Sub
            End If
            ChangeSubAmount()
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as txbAmount_Leave for split boxes 2 to 5: reformat the value, then recompute
    ''' the first split amount. A rejected value keeps its flag set, so it is checked again on the
    ''' next Leave.
    ''' </summary>
    Private Sub txbSubAmount2_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txbSubAmount2.Leave
        If SubAm2Changed = True Then
            If txbSubAmount2.Text = "" Then
                'Let null entry pass through
            ElseIf IsNumeric(txbSubAmount2.Text) Then
                txbSubAmount2.Text = Format(CDec(txbSubAmount2.Text), "c")
            Else
                MsgBox("Amount must be a numeric value.", , "Invalid entry")
                txbSubAmount2.Focus()
                Exit Sub
            End If
            ChangeSubAmount()
        End If
    End Sub

    Private Sub txbSubAmount3_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txbSubAmount3.Leave
        If SubAm3Changed = True Then
            If txbSubAmount3.Text = "" Then
                'Let null entry pass through
            ElseIf IsNumeric(txbSubAmount3.Text) Then
                txbSubAmount3.Text = Format(CDec(txbSubAmount3.Text), "c")
            Else
                MsgBox("Amount must be a numeric value.", , "Invalid entry")
                txbSubAmount3.Focus()
                Exit Sub
            End If
            ChangeSubAmount()
        End If
    End Sub

    Private Sub txbSubAmount4_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txbSubAmount4.Leave
        If SubAm4Changed = True Then
            If txbSubAmount4.Text = "" Then
                'Let null entry pass through
            ElseIf IsNumeric(txbSubAmount4.Text) Then
                txbSubAmount4.Text = Format(CDec(txbSubAmount4.Text), "c")
            Else
                MsgBox("Amount must be a numeric value.", , "Invalid entry")
                txbSubAmount4.Focus()
                Exit Sub
            End If
            ChangeSubAmount()
        End If
    End Sub

    Private Sub txbSubAmount5_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txbSubAmount5.Leave
        If SubAm5Changed = True Then
            If txbSubAmount5.Text = "" Then
                'Let null entry pass through
            ElseIf IsNumeric(txbSubAmount5.Text) Then
                txbSubAmount5.Text = Format(CDec(txbSubAmount5.Text), "c")
            Else
                MsgBox("Amount must be a numeric value.", , "Invalid entry")
                txbSubAmount5.Focus()
                Exit Sub
            End If
            ChangeSubAmount()
        End If
    End Sub

    ''' <summary>
    ''' After a valid edit the allocation counts as manually adjusted, so changing the income source
    ''' no longer overwrites it until PTRefresh clears AllocManAdj.
    ''' </summary>
    Private Sub txbAllocated_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txbAllocated.Leave
        If AllAmChanged = True Then
            If txbAllocated.Text = "" Then
                'Let null entry pass through
            ElseIf IsNumeric(txbAllocated.Text) Then
                txbAllocated.Text = Format(CDec(txbAllocated.Text), "c")
            Else
                MsgBox("Allocated amount must be a numeric value.", , "Invalid entry")
                txbAllocated.Focus()
                Exit Sub
            End If
            AllAmChanged = False
            AllocManAdj = True
        End If
    End Sub

    ''' <summary>
    ''' Only reformats the value; txbAmount_Leave and the income source handler read the
    ''' reimbursement when they run.
    ''' </summary>
    Private Sub txbReimbAmt_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txbReimbAmt.Leave
        If ReAmChanged = True Then
            If txbReimbAmt.Text = "" Then
                'Let null entry pass through
            ElseIf IsNumeric(txbReimbAmt.Text) Then
                txbReimbAmt.Text = Format(CDec(txbReimbAmt.Text), "c")
            Else
                MsgBox("Reimbursement amount must be a numeric value.", , "Invalid entry")
                txbReimbAmt.Focus()
                Exit Sub
            End If
            ReAmChanged = False
        End If
    End Sub

    ''' <summary>
    ''' Derives the first split amount as the total minus split boxes 2 to 5, reading any blank or
    ''' non-numeric box as 0. For example, a total of 100 with boxes 30, blank, 20 and x gives 100 -
    ''' 30 - 0 - 20 - 0 = 50. It also clears the amount and split flags, which callers rely on after
    ''' their own reformatting has set them again.
    ''' </summary>
    Private Sub ChangeSubAmount()
        'Initialize and convert variables
        Dim tampre As Decimal
        If IsNumeric(txbAmount.Text) Then
            tampre = CDec(txbAmount.Text)
        Else
            tampre = 0
        End If
        Dim tamp1 As Decimal
        Dim tamp2 As Decimal
        If IsNumeric(txbSubAmount2.Text) Then
            tamp2 = CDec(txbSubAmount2.Text)
        Else
            tamp2 = 0
        End If
        Dim tamp3 As Decimal
        If IsNumeric(txbSubAmount3.Text) Then
            tamp3 = CDec(txbSubAmount3.Text)
        Else
            tamp3 = 0
        End If
        Dim tamp4 As Decimal
        If IsNumeric(txbSubAmount4.Text) Then
            tamp4 = CDec(txbSubAmount4.Text)
        Else
            tamp4 = 0
        End If
        Dim tamp5 As Decimal
        If IsNumeric(txbSubAmount5.Text) Then
            tamp5 = CDec(txbSubAmount5.Text)
        Else
            tamp5 = 0
        End If

        'Calculate the difference and post into first part of category allocation
        tamp1 = tampre - tamp2 - tamp3 - tamp4 - tamp5
        ' The result is written even when negative, which happens when boxes 2 to 5 add up to more
        ' than the total.
        txbSubAmount1.Text = Format(tamp1, "c")

        'Reset changed flags
        AmChanged = False
        SubAm2Changed = False
        SubAm3Changed = False
        SubAm4Changed = False
        SubAm5Changed = False
    End Sub

#End Region

#Region "Checkbox change methods"

    ''' <summary>
    ''' When the box is checked and the reimbursement box is empty, the default is the amount minus
    ''' the allocation when both are numeric (500 and 400 give 100), otherwise the full amount,
    ''' otherwise zero. Focus then moves to the box.
    ''' </summary>
    Private Sub chbReimburse_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chbReimburse.CheckedChanged
        'Add a field to allow entry of reimbursement amount
        If chbReimburse.Checked = True Then
            lblReimbAmt.Visible = True
            txbReimbAmt.Visible = True
            If txbReimbAmt.Text = "" Then
                If IsNumeric(txbAmount.Text) And IsNumeric(txbAllocated.Text) Then
                    'Put equal to amount minus allocated amount
                    txbReimbAmt.Text = Format(CDec(txbAmount.Text) - CDec(txbAllocated.Text), "c")
                ElseIf IsNumeric(txbAmount.Text) Then
                    'Put equal to amount
                    txbReimbAmt.Text = Format(CDec(txbAmount.Text), "c")
                Else
                    txbReimbAmt.Text = Format(0, "c")
                End If
            End If
            txbReimbAmt.Focus()
        Else
            lblReimbAmt.Visible = False
            txbReimbAmt.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Skipped once AllocManAdj is set. A source with automatic allocation clears the allocation to
    ''' zero. Otherwise a zero or blank allocation is filled with the amount less the reimbursement,
    ''' floored at 0, so 500 with 100 reimbursed gives 400.
    ''' </summary>
    Private Sub cmbIncomeCat_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbIncomeCat.SelectedIndexChanged
        'If income source has automated allocation, blank out the amount field
        'If the income source has no automated allocation, and the user has not entered an alloction amount, fill in the amount field with the
        'total income amount less the reimbursement amount
        If AllocManAdj = False Then
            If CDec(IncomeList(cmbIncomeCat.SelectedIndex, 3)) = 0 Then
                Dim tmpallc As Decimal = 0
                Dim tmpreim As Decimal = 0
                Dim tmpamnt As Decimal = 0
                If chbReimburse.Checked = True And IsNumeric(txbReimbAmt.Text) Then
                    tmpreim = CDec(txbReimbAmt.Text)
                End If
                If IsNumeric(txbAmount.Text) Then
                    tmpamnt = CDec(txbAmount.Text)
                End If
                If IsNumeric(txbAllocated.Text) Then tmpallc = CDec(txbAllocated.Text)
                'Reset allocated amount only if user has not adjusted it
                If tmpallc = 0 Then
                    txbAllocated.Text = Format(Math.Max(0, tmpamnt - tmpreim), "c")
                End If
            Else
                txbAllocated.Text = Format(0, "c")
            End If
        End If

        newEntries = True
    End Sub

#End Region

#Region "User entry changestracking for 'any changes' check and description type-ahead"

    ''' <summary>
    ''' Marks the form as having unsaved input for edits that need no other handling.
    ''' </summary>
    Private Sub AnyChanges(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles cmbCategory.SelectedIndexChanged, cmbAccount.SelectedIndexChanged, _
    txbDocDate.TextChanged, txbTracking.TextChanged
        newEntries = True
    End Sub

    ''' <summary>
    ''' Type-ahead: completes the typed prefix with the newest stored description that starts with
    ''' it, and selects the added tail so further typing replaces the suggestion.
    ''' </summary>
    Private Sub txbDescription_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txbDescription.TextChanged
        newEntries = True

        'Don't do anything if user is deleting an entry
        If txbDescription.Text = "" Then Exit Sub
        ' InStr returns 1 when the current text is a leading part of DescrMemory, which happens
        ' while the user backspaces through a completion. For example, DescrMemory Gro and text Gr
        ' skip completion, so the deletion sticks.
        If InStr(DescrMemory, txbDescription.Text) = 1 Then Exit Sub

        'Type-ahead reporting
        Dim i As Integer = txbDescription.Text.Length
        Dim thisView As DataView
        Dim tstring As String = Nothing
        Dim tfilt As String = txbDescription.Text
        ' Quotes are doubled, and [, ], * and % are wrapped in brackets, so the typed text is
        ' matched literally inside the RowFilter LIKE pattern; 50% off becomes 50[%] off.
        If tfilt.IndexOf("'") > -1 Then tfilt = tfilt.Replace("'", "''")
        Dim escFilt As New System.Text.StringBuilder
        For Each ch As Char In tfilt
            If ch = "["c OrElse ch = "]"c OrElse ch = "*"c OrElse ch = "%"c Then
                escFilt.Append("[").Append(ch).Append("]")
            Else
                escFilt.Append(ch)
            End If
        Next
        tfilt = escFilt.ToString
        ' thisView is the same DescrView object, so the filter stays on it until the next
        ' keystroke sets a new one.
        thisView = DescrView
        thisView.RowFilter = "Dscr LIKE '" & tfilt & "*'"
        If thisView.Count > 0 Then tstring = CStr(thisView(0)("Dscr"))
        If tstring Is Nothing Then Exit Sub
        txbDescription.Text = tstring
        ' DescrMemory keeps only the i typed characters, and the selection covers the completed
        ' tail; typing Gro and finding Groceries selects ceries.
        DescrMemory = tstring.Substring(0, i)
        txbDescription.SelectionStart = i
        txbDescription.SelectionLength = txbDescription.Text.Length - i
    End Sub

#End Region

#Region "Calculator Methods"

    ''' <summary>
    ''' On OK the calculator result replaces the amount as currency. The form is disposed either way
    ''' and focus returns to the amount box. The new text sets AmChanged, so the amount's Leave
    ''' handler reformats and recalculates when the user moves on.
    ''' </summary>
    Private Sub cbtCalculator_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtCalculator.Click
        Dim cfom As Calculator
        cfom = New Calculator
        cfom.ShowDialog()
        If cfom.DialogResult = DialogResult.OK Then
            txbAmount.Text = Format(cfom.AcceptedVal, "c")
        End If
        cfom.Dispose()
        txbAmount.Focus()
    End Sub

#End Region

#Region "ContextMenu Methods"

    Private Sub tsmenuUndo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmenuUndo.Click
        ' The menu items act on the control the menu was opened over. sender.Owner is resolved
        ' late-bound, and SourceControl must be a TextBox for this assignment to succeed. Focus is
        ' given to the box before the edit; the handlers below work the same way.
        Dim tbx As TextBox = CType(sender.Owner, ContextMenuStrip).SourceControl
        tbx.Focus()
        tbx.Undo()
    End Sub

    Private Sub tsmenuCut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmenuCut.Click
        Dim tbx As TextBox = CType(sender.Owner, ContextMenuStrip).SourceControl
        tbx.Focus()
        tbx.Cut()
    End Sub

    Private Sub tsmenuCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmenuCopy.Click
        Dim tbx As TextBox = CType(sender.Owner, ContextMenuStrip).SourceControl
        tbx.Focus()
        tbx.Copy()
    End Sub

    Private Sub tsmenuPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmenuPaste.Click
        Dim tbx As TextBox = CType(sender.Owner, ContextMenuStrip).SourceControl
        tbx.Focus()
        tbx.Paste()
    End Sub

    Private Sub tsmenuSelAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmenuSelAll.Click
        Dim tbx As TextBox = CType(sender.Owner, ContextMenuStrip).SourceControl
        tbx.Focus()
        tbx.SelectAll()
    End Sub

    Private Sub ContextMenu_Help(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmenuHelp.Click, tshelpmenuHelp.Click
        ' Both help menu items pass the name of the control the menu was opened over to
        ' HelpWindows_Post.
        PublicRoutines.HelpWindows_Post(CType(sender.Owner, ContextMenuStrip).SourceControl.Name)
    End Sub

#End Region

End Class
