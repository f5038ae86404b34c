' Builds a budget reconciliation screen inside an MDI parent. RefreshRecon opens the shared OleDb
' connection and reads balances, budget totals and the income still to be allotted before the
' coming Sunday. From these it derives Free Assets and three discrepancy figures, and shows each
' in a currency-formatted text box. Those boxes, plus form-level Decimal fields, are the shared
' state that DisplayWarnings, the Save handler, the detail windows and the action menu read
' afterwards. Save re-runs RefreshRecon before inserting a Reconciliations row, and the next
' refresh subtracts that row's sums from all-time totals.
Imports System.Data.OleDb
Public Class ReconMain
    ''' <summary>
    ''' One ToolTip instance serves every control here. RefreshRecon also reuses it to attach or
    ''' clear a warning on txbFree after each recalculation.
    ''' </summary>
    Dim Tips As New ToolTip
    ''' <summary>
    ''' Stores the flag that cbtInstructions_Click checks during a first reconciliation to add an
    ''' extra paragraph about confirming Current Assets. It must be called before the instructions
    ''' are shown, otherwise the Boolean stays False.
    ''' </summary>
    Friend Sub GetInput(ByVal Init As Boolean)
        Initialization = Init
    End Sub
    ''' <summary>
    ''' Runs in a fixed order: reset the flags, set the tooltips, restore window geometry, compute
    ''' figures with RefreshRecon, then choose the reduced or full layout and help text from
    ''' FirstRecon. FirstRecon is only valid after RefreshRecon has run.
    ''' </summary>
    Private Sub Reconcile_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Lets Reconcile_Activated show the warning boxes once, after the form is visible, rather
        ' than from inside Load.
        FirstActivation = True
        ' These two flags are reset only here, so the negative Budgeted Available and negative
        ' Current Assets notes each appear at most once per form instance.
        BAvailWarningShown = False
        CAsstWarningShown = False
        'Show button tooltips
        Tips.SetToolTip(cbtSave, "Save Free Assets position")
        Tips.SetToolTip(cbtRefresh, "Refresh screen with latest changes")
        Tips.SetToolTip(cbtUsrManual, "Help documentation")
        Tips.SetToolTip(cbtHideHelp, "Hide help window")
        Tips.SetToolTip(cbtShowHelp, "Show help window")
        Tips.SetToolTip(cbtPrevious, "Adjust Cash and Early (or Late) Income")
        Tips.SetToolTip(cbtDtLastFree, "View history of previous reconciliations")
        Tips.SetToolTip(cbtDtUnbExp, "View all unbudgeted expenses")
        Tips.SetToolTip(cbtDtUnbInc, "View summary income receipts and allotments")
        Tips.SetToolTip(cbtDtFreeAssets, "View detailed Free Assets calculation")
        Tips.SetToolTip(lbl1, "Correct Missed Expenses")
        Tips.SetToolTip(lbl2, "Adjust New Unbudgeted Expenses")
        Tips.SetToolTip(lbl3, "Adjust New Unbudgeted Income")
        Tips.SetToolTip(lbl4, "Adjust Free Assets")
        Tips.SetToolTip(cbtAdjust, "Adjust Free Assets")
        ' Tooltips appear after 300 ms and stay for 10 seconds, which leaves time to read the
        ' four-line warning placed on txbFree.
        Tips.AutomaticDelay = 300 : Tips.AutoPopDelay = 10000
        'Set default fonts
        baseFont = rtbInfo.Font
        'Get default window settings
        Dim savedvalues() As String = GetWinSettings("RC", pblVersionName)
        Dim savedwindowstate As String = savedvalues(0)
        Dim savedxposition As String = savedvalues(1)
        Dim savedyposition As String = savedvalues(2)
        Dim savedwidth As String = savedvalues(3)
        Dim savedheight As String = savedvalues(4)
        Dim savedhelpoff As String = savedvalues(5)
        Dim savedlocation As New System.Drawing.Point
        'Apply saved positions
        If savedxposition <> "" And savedyposition <> "" Then
            If CType(savedxposition, Integer) < MdiParent.Width And CType(savedyposition, Integer) < MdiParent.Height Then
                savedlocation.X = savedxposition
                savedlocation.Y = savedyposition
                Location = savedlocation
                Width = savedwidth
                Height = savedheight
            End If
        End If
        'Set window state
        If savedwindowstate <> "" Then
            ' Only "Normal" and "Maximized" are applied. Any other stored text, such as
            ' "Minimized", leaves the designer's state, so the form never reopens minimized.
            Select Case savedwindowstate
                Case "Normal"
                    WindowState = FormWindowState.Normal
                Case "Maximized"
                    WindowState = FormWindowState.Maximized
            End Select
        End If
        'Check help text pane state
        pnlWidth = splMain.Panel1.Width
        If savedhelpoff = "True" Then
            splMain.Panel1Collapsed = True
            pnlWidth = 300
            MinimumSize = New System.Drawing.Size(MinimumSize.Width - 29, 0)
            cbtShowHelp.Visible = True
        End If
        ' formWidth is the form width without the help pane. For example, a 600 minimum with help
        ' collapsed gives 571, and showing help later sets the width to 571 + 300 + 4 = 875.
        formWidth = MinimumSize.Width
        'Calculate Reconciliation
        RefreshRecon()
        ' With no saved reconciliation yet, only Free Assets and the Adjust button stay in view.
        ' Steps 1-3 and their Details buttons are hidden because their values have no earlier save
        ' to compare against.
        If FirstRecon Then
            lbl1.Visible = False : lbl2.Visible = False : lbl3.Visible = False : lbl4.Visible = False
            lblSign10.Visible = False : lblSign12.Visible = False : lblSign13.Visible = False : lblSign14.Visible = False
            lblNewUnbudInc.Visible = False : lblNewUnbudExp.Visible = False : lblLastFree.Visible = False : lblMissedExp.Visible = False
            txbNewUnbudInc.Visible = False : txbNewUnbudExp.Visible = False : txbLastFree.Visible = False : txbMissed.Visible = False
            cbtDtUnbInc.Visible = False : cbtDtUnbExp.Visible = False : cbtDtLastFree.Visible = False
            cbtHideHelp.Visible = False : cbtInstructions.Visible = False
            cbtAdjust.Visible = True : lblFirstRecon.Visible = True
            lblFirstRecon.Text = "Since you have not saved any reconciliations yet, this is a shortened version of the reconciliation screen." & vbLf & vbLf _
            & "    Step 1:  Adjust Free Assets to your comfort level." & vbLf & vbLf _
            & "    Step 2:  Click 'Save' to complete the initialization."
        End If
        ' Each styled run works by setting SelectionFont, SelectionColor or SelectionBullet before
        ' AppendText and restoring it afterwards. These settings carry over to later appends until
        ' they are reset.
        rtbInfo.Clear()
        If FirstRecon Then
            'Explanation text for first reconciliation
            rtbInfo.SelectionFont = New Font(baseFont.FontFamily, baseFont.Size, FontStyle.Bold)
            rtbInfo.AppendText("The only objective of this initial reconciliation is to confirm the information you just entered and to establish a level of 'Free Assets' that you are comfortable with." & vbLf & vbLf)
            rtbInfo.SelectionFont = baseFont
            rtbInfo.SelectionBullet = True : rtbInfo.SelectionHangingIndent = 15
            rtbInfo.AppendText("Click on the Free Assets field for more information about choosing your comfort level." & vbLf _
            & "Click the 'Details' button for details on the Free Assets calculation." & vbLf _
            & "Click the 'Adjust' button to make adjustments." & vbLf _
            & "When you are satisfied with your Free Assets level, click Save to complete the initialization of your budget." & vbLf)
            rtbInfo.SelectionBullet = False : rtbInfo.SelectionHangingIndent = 0
            rtbInfo.AppendText(vbLf & "Be sure to return to the reconciliation tool on a regular basis.  It ensures that you are accurately reflecting your real expenses in your budget categories, and that you are not allocating more money than you should.  Monthly reconciliation is recommended, but you should choose a frequency that is in line with the accuracy of your record keeping." & vbLf)
        Else
            'Explanation text for subsequent reconciliations
            rtbInfo.SelectionFont = New Font(baseFont.FontFamily, baseFont.Size, FontStyle.Bold Or FontStyle.Underline)
            rtbInfo.AppendText("Periodic Budget Reconciliation" & vbLf & vbLf)
            rtbInfo.SelectionFont = baseFont
            rtbInfo.AppendText("Reconciliation should be carried out on a monthly or other regular frequency." & vbLf & vbLf _
            & "Note the numbers ")
            rtbInfo.SelectionFont = New Font(baseFont.FontFamily, baseFont.Size, FontStyle.Bold) : rtbInfo.SelectionColor = Color.Blue
            rtbInfo.AppendText("1-4")
            rtbInfo.SelectionFont = baseFont : rtbInfo.SelectionColor = Color.Black
            rtbInfo.AppendText(", which designate the best sequence of steps for conducting the reconcilation.  Click on these numbers to initiate each step." & vbLf & vbLf _
            & "Click 'Instructions' below for step-by-step directions on how to complete the reconciliation.  Click any cell to see a detailed explanation of that field, or click the 'Details' buttons for details on how the amount in the field was calculated." & vbLf)
        End If
        rtbInfo.SelectionFont = baseFont
        rtbInfo.AppendText(vbLf & "Click the '?' below for more help documentation.")
    End Sub
    ''' <summary>
    ''' Activated fires every time the form regains focus. The flag restricts warnings to the first
    ''' activation, by which point Load has already filled the fields DisplayWarnings reads.
    ''' </summary>
    Private Sub Reconcile_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        If FirstActivation Then
            DisplayWarnings()
        End If
        FirstActivation = False
    End Sub

#Region "ReconMain Subroutines"

    ''' <summary>
    ''' Recomputes every figure. Free Assets = Current Assets - (Budgeted Available + Budgeted
    ''' Undistributed + To Be Budgeted + Early Income). For example, 1000 checking + 50 cash + 150
    ''' receivable - 300 credit = 900 current, and 400 + 200 + 150 + 50 = 800 assumed, so Free
    ''' Assets is 100. The connection is opened at the start and closed at the end, and every query
    ''' in between reuses it.
    ''' </summary>
    Private Sub RefreshRecon()
        'Reset warning
        BUndistrWarningShown = False
        'Open database connection
        pblConnectionObject.Open()
        'Find total checking account balance
        CheckBal = TotalChecking() : CashBal = pblCash
        'Find Receivables balance
        Dim varRecvCommObj As New OleDbCommand("SELECT SUM (Amount) FROM Trans_Account INNER JOIN Transactions ON " _
        & "Trans_Account.Trans_ID = Transactions.Trans_ID WHERE Act_ID = @ActID AND IsDeleted = False", pblConnectionObject)
        ' SUM over no matching rows returns DBNull rather than zero, which the next lines map to
        ' 0. Deleted transactions are excluded.
        varRecvCommObj.Parameters.AddWithValue("@ActID", pblReceivablesActID)
        Dim RecvBalObj As Object = varRecvCommObj.ExecuteScalar
        If RecvBalObj Is DBNull.Value Then : RecvBalObj = 0 : End If
        ' The account total is negated, so a stored sum of -150.00 becomes a receivable of 150.00
        ' that adds to Current Assets.
        RecvBal = RecvBalObj * -1 'This makes it a receivable number
        'Find total credit account balance
        CredBal = TotalCredit()
        'Find Current Assets
        CurrAsst = CheckBal + CashBal + RecvBal - CredBal
        'Find Budgeted Available
        BudgetedAvailable = TotalBudget()
        'Find Budgeted Undistributed Income
        Dim BUnd() As Object : ReDim BUnd(1) : BUnd = BudgetedUndistributed()
        ' BudgetedUndistributed returns two values, and their difference is the undistributed
        ' figure, for example 2000 - 1800 = 200. BUnd(0) on its own is also subtracted from income
        ' receipts further down when computing New Unbudgeted Income.
        BudgetedUndistrib = BUnd(0) - BUnd(1)
        'Determine income still to be budgeted this cycle
        Dim IncAllotTot As Decimal = 0
        ' 365.25 / 12 = 30.4375 days, the average month length used by every proration below.
        Dim AvgDaysInMonth As Single = 365.25 / 12
        ' Weekday with Monday as first day gives 1 for Monday through 7 for Sunday. A Wednesday
        ' (3) therefore moves forward 4 days, and a Sunday stays on today.
        Dim RefDate As Date = Today.AddDays(7 - Weekday(Today, FirstDayOfWeek.Monday)) 'This gives the following sunday
        ' Despite its name, this is the 1-based index of the average-length month containing
        ' RefDate. Day 45 gives 45 / 30.4375 = 1.48, which rounds up to month 2. Day 366 gives
        ' 12.02, which would round up to 13, so it is capped at 12.
        Dim MonthsInYear As Integer = Math.Min(Math.Ceiling(RefDate.DayOfYear / AvgDaysInMonth), 12)
        ' Days from RefDate to the end of its average month. Day 45 gives 2 * 30.4375 - 45 =
        ' 15.875. On day 366 the cap above yields 365.25 - 366, which is negative, so Max clamps
        ' it to 0.
        Dim DaysRemainingInMonth As Single = Math.Max(MonthsInYear * AvgDaysInMonth - RefDate.DayOfYear, 0) 'Sunday
        ' Columns are read by ordinal in the loop: 0 allotment, 1 periodicity, 2 period start.
        ' Archived income categories are ignored.
        Dim income4month As New OleDbCommand("SELECT Per_Allotment, Periodicity, Per_Start FROM Categories WHERE Type = 'Income' AND IsArchived = False", pblConnectionObject)
        Dim IncRead As OleDbDataReader = income4month.ExecuteReader
        Dim DaysInAddtlPrd As Single
        ' Adds the share of each category's per-period allotment that falls between RefDate and
        ' the end of its current cycle. Daily and Weekly add nothing, and neither does any
        ' periodicity not listed here.
        Do While IncRead.Read
            Select Case IncRead.GetString(1)
                Case "Daily"
                Case "Weekly"
                Case "Biweekly"
                    ' Counts whole weeks from the category's period start to RefDate. An even
                    ' count (for example 28 days, 4 weeks) leaves a 7-day second week, which is
                    ' half of the 14-day allotment. An odd count (21 days, 3 weeks) leaves
                    ' nothing.
                    If Math.Floor(RefDate.Subtract(IncRead.GetDateTime(2)).Days / 7) Mod 2 = 0 Then
                        DaysInAddtlPrd = 7
                    Else
                        DaysInAddtlPrd = 0
                    End If
                    IncAllotTot += IncRead.GetValue(0) * (DaysInAddtlPrd / 14)
                Case "Semi-monthly"
                    ' A half month is 15.21875 days. With 20 days remaining, only the 4.78125 days
                    ' beyond the half count, about 0.314 of the allotment. With 10 days remaining,
                    ' all 10 count, about 0.657.
                    If DaysRemainingInMonth >= AvgDaysInMonth / 2 Then
                        DaysInAddtlPrd = DaysRemainingInMonth - AvgDaysInMonth / 2
                    Else
                        DaysInAddtlPrd = DaysRemainingInMonth
                    End If
                    IncAllotTot += IncRead.GetValue(0) * (DaysInAddtlPrd / (AvgDaysInMonth / 2))
                Case "Monthly"
                    ' Prorated by the remaining share of the month. With 15.875 days left, an
                    ' allotment of 3000 contributes 3000 * 15.875 / 30.4375, about 1564.68.
                    IncAllotTot += IncRead.GetValue(0) * (DaysRemainingInMonth / AvgDaysInMonth)
                Case "Yearly"
                    ' Days left until December 31 over 365.25. Day 45 of a 365-day year gives 320
                    ' / 365.25, about 0.876 of the yearly allotment.
                    IncAllotTot += IncRead.GetValue(0) * ((DateSerial(RefDate.Year, 12, 31).DayOfYear - RefDate.DayOfYear) / 365.25)
            End Select
        Loop
        ' The remaining queries run on the same connection, so the reader is closed first to free
        ' it.
        IncRead.Close()
        ' Rounded to cents because TBBudg is saved as currency and subtracted in the New
        ' Unbudgeted Income formula.
        TBBudg = Math.Round(IncAllotTot, 2)
        'Find Early Income
        EarlyInc = pblEarlyInc
        'Compare Free Assets to last reconciliation
        BudgAssump = BudgetedAvailable + BudgetedUndistrib + TBBudg + EarlyInc
        ' Free Assets is read back later from this text rather than recomputed, so the value
        ' compared, passed on and saved is the currency-formatted, rounded one.
        txbFree.Text = Format(CurrAsst - BudgAssump, "c")
        If CType(txbFree.Text, Decimal) < 0 Then
            txbFree.ForeColor = Color.Red
        Else
            txbFree.ForeColor = Color.Black
        End If
        ' Precedence matches DisplayWarnings and txbFree_Click: a negative undistributed amount
        ' outranks a negative available amount, and only one warning is attached.
        If BudgetedUndistrib < 0 Then
            Tips.SetToolTip(txbFree, "WARNING - NEGATIVE Budgeted Undistributed Income!" & vbCr _
            & "Budgeted Undistributed Income should not be negative." & vbCr _
            & "Free Assets will be misleading." & vbCr _
            & "See Free Assets Help for instructions on how to correct this.")
            txbFree.BackColor = Color.Yellow
        ElseIf BudgetedAvailable < 0 Then
            Tips.SetToolTip(txbFree, "WARNING - NEGATIVE Budget Balance!" & vbCr _
            & "A negative value could cause Free Assets to be misleading." & vbCr _
            & "See Free Assets Help for more information.")
            txbFree.BackColor = Color.Yellow
        Else
            ' Setting empty text removes a warning tooltip left from an earlier refresh.
            Tips.SetToolTip(txbFree, "")
            txbFree.BackColor = Color.LightGray
        End If
        'Determine whether first reconciliation
        Dim ReconCount As New OleDbCommand("SELECT COUNT(*) FROM Reconciliations", pblConnectionObject)
        ' Any saved row makes this a subsequent reconciliation. Load, the info-pane handlers and
        ' lbl1234_Click all branch on this flag.
        If ReconCount.ExecuteScalar < 1 Then
            FirstRecon = True
        Else
            FirstRecon = False
        End If
        'Display Last Free
        Dim varLastFree As Object
        ' The latest save is taken as the one with the highest Recon_ID. When the table is empty,
        ' ExecuteScalar returns Nothing rather than DBNull, so that case maps to 0.
        Dim varLastFreeComm As New OleDbCommand("SELECT TOP 1 FreeAssets FROM Reconciliations ORDER BY Recon_ID DESC", pblConnectionObject)
        varLastFree = varLastFreeComm.ExecuteScalar
        If varLastFree Is Nothing Then varLastFree = 0 'No previous reconciliation
        txbLastFree.Text = Format(CType(varLastFree, Decimal), "c")
        If CType(txbLastFree.Text, Decimal) < 0 Then
            txbLastFree.ForeColor = Color.Red
        Else
            txbLastFree.ForeColor = Color.Black
        End If
        'Find and Display Free Assets Change
        FreeAssetChange = Format(CType(txbFree.Text, Decimal) - CType(varLastFree, Decimal), "c")
        'Find and Display New Unbudgeted Expenses
        'Get free expenses from now
        Dim varFreeExpCommObj As New OleDbCommand("SELECT SUM (Amount) FROM Trans_Category INNER JOIN Transactions ON " _
        & "Trans_Category.Trans_ID = Transactions.Trans_ID WHERE CatInc_ID = @CatIncID AND IsDeleted = False", pblConnectionObject)
        ' The Free category total covers all non-deleted transactions ever. Subtracting the
        ' NewUnbudgetedCred stored by every earlier save leaves only what was added since the last
        ' one. For example, 500 in total minus 350 already recorded gives 150 new.
        varFreeExpCommObj.Parameters.AddWithValue("@CatIncID", pblFreeCatID)
        Dim varFreeExpObj As Object = varFreeExpCommObj.ExecuteScalar
        If varFreeExpObj Is DBNull.Value Then : varFreeExpObj = 0 : End If
        'Get existing free expenses from last reconciliation
        Dim varFreeExpRecCommObj As New OleDbCommand("SELECT SUM (NewUnbudgetedCred) FROM Reconciliations", pblConnectionObject)
        Dim varFreeExpRecObj As Object = varFreeExpRecCommObj.ExecuteScalar
        If varFreeExpRecObj Is DBNull.Value Then : varFreeExpRecObj = 0 : End If
        'Assign difference
        txbNewUnbudExp.Text = Format(varFreeExpObj - varFreeExpRecObj, "c")
        If CType(txbNewUnbudExp.Text, Decimal) < 0 Then
            txbNewUnbudExp.ForeColor = Color.Red
        Else
            txbNewUnbudExp.ForeColor = Color.Black
        End If
        'Find and Display New Unbudgeted Income
        'Get Income receipts from now
        Dim varIncRecvCommObj As New OleDbCommand("SELECT SUM (Amount) FROM Trans_Category INNER JOIN Transactions ON " _
        & "Trans_Category.Trans_ID = Transactions.Trans_ID WHERE CatInc_ID = @CatIncID AND IsDeleted = False", pblConnectionObject)
        ' Income receipts are an all-time total too. Subtracted from them are the first
        ' BudgetedUndistributed value, the NewUnbudgetedInc sums of earlier saves, the income
        ' still to be allotted this cycle, and early income. Whatever remains is income that no
        ' allotment accounts for.
        varIncRecvCommObj.Parameters.AddWithValue("@CatIncID", pblIncomeCatID)
        Dim varIncRecvObj As Object = varIncRecvCommObj.ExecuteScalar
        If varIncRecvObj Is DBNull.Value Then : varIncRecvObj = 0 : End If
        'Get unbudgeted income from previous reconciliations
        Dim varIncAllotCommObj As New OleDbCommand("SELECT SUM (NewUnbudgetedInc) FROM Reconciliations", pblConnectionObject)
        Dim varIncAllotObj As Object = varIncAllotCommObj.ExecuteScalar
        If varIncAllotObj Is DBNull.Value Then : varIncAllotObj = 0 : End If
        'Assign difference
        txbNewUnbudInc.Text = Format(varIncRecvObj - BUnd(0) - varIncAllotObj - TBBudg - EarlyInc, "c")
        If CType(txbNewUnbudInc.Text, Decimal) < 0 Then
            txbNewUnbudInc.ForeColor = Color.Red
        Else
            txbNewUnbudInc.ForeColor = Color.Black
        End If
        'Determine Missed Cash Expenses
        Dim MissedExp As Decimal = FreeAssetChange - CType(txbNewUnbudInc.Text, Decimal) + CType(txbNewUnbudExp.Text, Decimal)
        txbMissed.Text = Format(MissedExp * -1, "c")
        If CType(txbMissed.Text, Decimal) < 0 Then
            txbMissed.ForeColor = Color.Red
        Else
            txbMissed.ForeColor = Color.Black
        End If
        'Close database connection
        pblConnectionObject.Close()
    End Sub
    ''' <summary>
    ''' The ElseIf chain shows at most one box per call, using the values from the last
    ''' RefreshRecon. The undistributed warning has no shown-flag check, so it repeats on every
    ''' call; the other two honour flags reset only in Load.
    ''' </summary>
    Private Sub DisplayWarnings()
        'Display warning if free assets will be misleading
        If BudgetedUndistrib < 0 Then
            MsgBox("WARNING!  Budgeted Undistributed Income can not be less than 0.  This means that you have allocated " _
                   & "more to expense categories than you have allocated as income.  This is invalid and it will cause Free Assets to " _
                   & "be misleading.  You should correct this before proceeding with the reconciliation.  See Free Assets Help for instructions.", MsgBoxStyle.Exclamation, "Negative Budgeted Undistributed")
            ' This flag is passed to BudgetManager.GetInput when the Adjust action opens a new
            ' manager. RefreshRecon resets it to False.
            BUndistrWarningShown = True
        ElseIf BudgetedAvailable < 0 And BAvailWarningShown = False Then
            MsgBox("NOTE!  Budgeted Available is negative.  This means that your total available for all budget categories is less than 0.  " _
                      & "You have spent more than you have allocated for spending.  This could cause Free Assets to be misleading, because Free Assets " _
                      & "will be increased by the negative amount.  See Free Assets Help for more information.", MsgBoxStyle.Information, _
                "Negative Budgeted Available")
            BAvailWarningShown = True
        ElseIf CurrAsst < 0 And CAsstWarningShown = False Then
            MsgBox("NOTE!  Current Assets is negative.  This means that you have more debt than available funds.  In other words, your credit balance " _
                  & "is greater than the sum of your checking balance, cash, and receivables.  See Free Assets Details for your balances.", MsgBoxStyle.Information, "Negative Current Assets")
            CAsstWarningShown = True
        End If
    End Sub
    ''' <summary>
    ''' Compares all four displayed figures as text before and after a fresh RefreshRecon. If
    ''' anything moved, warnings and a confirmation box appear; Cancel leaves the refreshed values
    ''' on screen without saving.
    ''' </summary>
    Private Sub cbtSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cbtSave.Click
        Dim CurrentValues As String = txbMissed.Text & txbNewUnbudExp.Text & txbNewUnbudInc.Text & txbFree.Text
        RefreshRecon()
        If CurrentValues <> txbMissed.Text & txbNewUnbudExp.Text & txbNewUnbudInc.Text & txbFree.Text Then
            DisplayWarnings()
            Dim OK As MsgBoxResult = MsgBox("Screen refreshed.  Confirm Save.", MsgBoxStyle.OkCancel, "Confirm save")
            If OK = MsgBoxResult.Cancel Then Exit Sub
        End If
        'Find Recon ID
        Dim varReconID As Integer = GetNewID("Reconciliations")
        'Find last transaction ID
        Dim selectedID As Integer = GetNewID("Transactions") - 1
        'Insert record
        Dim varSaveCommObj As New OleDbCommand("INSERT INTO Reconciliations (Recon_ID, ReconDate, CheckingBal, CashBal, " _
        & "ReceivBal, CreditBal, CurrentAssets, BudgetedAvail, BudgetedUndistr, TBBudgeted, EarlyIncome, BudAssumptions, FreeAssets, " _
        & "FAChange, MissedExp, NewUnbudgetedCred, NewUnbudgetedInc, LastTransID) Values(@ReconID,@RecDate,@CheckBal," _
        & "@CashBal,@RecBal,@CredBal,@CurAss,@BdgAvl,@BdgUnd,@TBBud,@Early,@BAssum,@FrAsst,@Change,@Miss,@NewUC,@NewUI,@LastID)", pblConnectionObject)
        ' The OleDb provider binds parameters by position, not by name, so the AddWithValue calls
        ' must stay in the same order as the VALUES list.
        varSaveCommObj.Parameters.AddWithValue("@ReconID", varReconID).OleDbType = OleDbType.Integer
        varSaveCommObj.Parameters.AddWithValue("@RecDate", Today).OleDbType = OleDbType.Date
        varSaveCommObj.Parameters.AddWithValue("@CheckBal", CheckBal).OleDbType = OleDbType.Currency
        varSaveCommObj.Parameters.AddWithValue("@CashBal", CashBal).OleDbType = OleDbType.Currency
        varSaveCommObj.Parameters.AddWithValue("@RecBal", RecvBal).OleDbType = OleDbType.Currency
        varSaveCommObj.Parameters.AddWithValue("@CredBal", CredBal).OleDbType = OleDbType.Currency
        varSaveCommObj.Parameters.AddWithValue("@CurAss", CurrAsst).OleDbType = OleDbType.Currency
        varSaveCommObj.Parameters.AddWithValue("@BdgAvl", BudgetedAvailable).OleDbType = OleDbType.Currency
        varSaveCommObj.Parameters.AddWithValue("@BdgUnd", BudgetedUndistrib).OleDbType = OleDbType.Currency
        varSaveCommObj.Parameters.AddWithValue("@TBBud", TBBudg).OleDbType = OleDbType.Currency
        varSaveCommObj.Parameters.AddWithValue("@Early", EarlyInc).OleDbType = OleDbType.Currency
        varSaveCommObj.Parameters.AddWithValue("@BAssum", BudgAssump).OleDbType = OleDbType.Currency
        ' The five figures are parsed from the text boxes so the saved row holds the amounts the
        ' user confirmed. The stored NewUnbudgetedCred and NewUnbudgetedInc feed the SUM queries
        ' of the next RefreshRecon.
        varSaveCommObj.Parameters.AddWithValue("@FrAsst", CType(txbFree.Text, Decimal)).OleDbType = OleDbType.Currency
        varSaveCommObj.Parameters.AddWithValue("@Change", FreeAssetChange).OleDbType = OleDbType.Currency
        varSaveCommObj.Parameters.AddWithValue("@Miss", CType(txbMissed.Text, Decimal)).OleDbType = OleDbType.Currency
        varSaveCommObj.Parameters.AddWithValue("@NewUC", CType(txbNewUnbudExp.Text, Decimal)).OleDbType = OleDbType.Currency
        varSaveCommObj.Parameters.AddWithValue("@NewUI", CType(txbNewUnbudInc.Text, Decimal)).OleDbType = OleDbType.Currency
        varSaveCommObj.Parameters.AddWithValue("@LastID", selectedID).OleDbType = OleDbType.Integer
        ' RefreshRecon closed the connection on its way out, so it is reopened just for the
        ' insert.
        pblConnectionObject.Open()
        varSaveCommObj.ExecuteNonQuery()
        pblConnectionObject.Close()
        MsgBox("Reconciliation Saved", MsgBoxStyle.Information, "Save Complete")
        ' Closing raises FormClosing, which saves the window settings and may open the prompt
        ' window.
        Me.Close()
    End Sub
    ''' <summary>
    ''' The confirmation appears before any warning box, so the warnings reflect the recalculated
    ''' values.
    ''' </summary>
    Private Sub cbtRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbtRefresh.Click
        RefreshRecon()
        MsgBox("Screen refreshed", MsgBoxStyle.OkOnly, "Refreshed")
        DisplayWarnings()
    End Sub
    ''' <summary>
    ''' ReconEntry is shown modally with GetInput(False). Figures are recomputed only when it closes
    ''' with OK.
    ''' </summary>
    Private Sub cbtPrevious_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbtPrevious.Click
        Dim ReconAdjust As New ReconEntry
        ReconAdjust.GetInput(False)
        ReconAdjust.ShowDialog()
        If ReconAdjust.DialogResult = DialogResult.OK Then
            RefreshRecon()
            DisplayWarnings()
        End If
    End Sub
    ''' <summary>
    ''' Captures the pane width before collapsing it, then narrows the form by that width plus 4.
    ''' For example, 900 wide with a 300 pane gives 596, which formWidth keeps for
    ''' cbtShowHelp_Click.
    ''' </summary>
    Private Sub cbtHideHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbtHideHelp.Click
        'Hide help text
        pnlWidth = splMain.Panel1.Width
        splMain.Panel1Collapsed = True
        MinimumSize = New System.Drawing.Size(MinimumSize.Width - 29, 0)
        Me.Width = Me.Width - pnlWidth - 4
        formWidth = Me.Width
        cbtShowHelp.Visible = True
    End Sub
    Private Sub cbtShowHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbtShowHelp.Click
        splMain.Panel1Collapsed = False
        ' Reverses the hide step: 596 + 300 + 4 = 900. The 120 floor keeps the pane usable if the
        ' recorded width was very small.
        Me.Width = formWidth + Math.Max(pnlWidth, 120) + 4
        MinimumSize = New System.Drawing.Size(MinimumSize.Width + 29, 0)
        cbtShowHelp.Visible = False
    End Sub
    Private Sub cbtUsrManual_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbtUsrManual.Click
        ' The help view becomes a child of whichever form is active, which is the MDI parent while
        ' this child has focus.
        Dim UserHelpWindow As New HelpView("UserManual", "8. Reconciling")
        UserHelpWindow.MdiParent = Form.ActiveForm : UserHelpWindow.Show()
    End Sub
    Private Sub ReconMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        'Save window settings
        SaveWinSettings("RC", pblVersionName, WindowState.ToString, Location.X.ToString, Location.Y.ToString, Width.ToString, Height.ToString, splMain.Panel1Collapsed.ToString)
        'Check shutdown prompt
        If ReadSettingsFile("ShowPrompt", "", 3, pblConfigFile) = "TRUE" Then
            Dim PromptDialog As New BeginPrompt
            PromptDialog.MdiParent = Form.ActiveForm() : PromptDialog.Show()
        End If
    End Sub

    ''' <summary>
    ''' Each field's Click handler rebuilds the info pane from scratch: clear, bold-underlined
    ''' heading, then text that depends on FirstRecon.
    ''' </summary>
    Private Sub txbLastFree_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txbLastFree.Click
        rtbInfo.Clear()
        rtbInfo.SelectionFont = New Font(baseFont.FontFamily, baseFont.Size, FontStyle.Bold Or FontStyle.Underline)
        rtbInfo.AppendText("Last Saved Free Assets" & vbLf & vbLf)
        rtbInfo.SelectionFont = baseFont
        If FirstRecon Then
            rtbInfo.AppendText("This value can be ignored.  " _
            & "During the initial reconciliation it will always be 0.  This field will only be used in subsequent reconciliations.")
        Else
            rtbInfo.AppendText("Equals Free Assets from the last saved reconciliation.  This is used for comparison with current Free Assets to identify missed or duplicated transactions." & vbLf & vbLf _
            & "Click the 'History' button to see the data from all previous saved reconciliations.")
        End If
    End Sub
    ''' <summary>
    ''' The explanation matches the sign produced in RefreshRecon, where a positive displayed value
    ''' is the unexplained drop in Free Assets.
    ''' </summary>
    Private Sub txbMissed_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txbMissed.Click
        rtbInfo.Clear()
        rtbInfo.SelectionFont = New Font(baseFont.FontFamily, baseFont.Size, FontStyle.Bold Or FontStyle.Underline)
        rtbInfo.AppendText("Missed Cash Expenses" & vbLf & vbLf)
        rtbInfo.SelectionFont = baseFont
        If FirstRecon Then
            rtbInfo.AppendText("This value can be ignored.  " _
            & "During the initial reconciliation it will always be 0.  This field will only be used in subsequent reconciliations.")
        Else
            rtbInfo.AppendText("Represents the difference between the actual outflow of funds and expenses that were entered.  " _
            & "This only reflects cash transaction discrepencies, because checking and credit balances are simply the sum of posted transactions.  " _
            & "To identify missing checking and credit transactions, you must balance those accounts against your bank statements using the Account Manager" & vbLf & vbLf)
            rtbInfo.SelectionFont = New Font(baseFont.FontFamily, baseFont.Size, FontStyle.Bold)
            rtbInfo.SelectionBullet = True : rtbInfo.SelectionHangingIndent = 15
            rtbInfo.AppendText("A positive value means that expenses were forgotten." & vbLf _
            & "A negative value means that more expenses were entered than actually occurred." & vbLf)
            rtbInfo.SelectionBullet = False : rtbInfo.SelectionHangingIndent = 0
            rtbInfo.AppendText(vbLf & "You should always correct this field as the first action when reconciling the budget because it represents missing or incorrect data.  ")
            rtbInfo.SelectionFont = baseFont
            rtbInfo.AppendText("If you know what transactions were missed or incorrectly entered, these transactions should be corrected using the standard " _
            & "functionality for posting, finding, and adjusting transactions.  If you do not know what transactions to enter or change, then Expense Adjustments " _
            & "should be entered in the Budget Manager." & vbLf & vbLf _
            & "Expense adjustments should add up to a total value equal to Missed Expenses.  " _
            & "If this is a negative value, the expense adjustments should be negative." & vbLf & vbLf _
            & "Click on the number ")
            rtbInfo.SelectionFont = New Font(baseFont.FontFamily, baseFont.Size, FontStyle.Bold) : rtbInfo.SelectionColor = Color.Blue
            ' The bold blue digit echoes label lbl1, which opens the action menu for this field.
            rtbInfo.AppendText("1") : rtbInfo.SelectionColor = Color.Black : rtbInfo.SelectionFont = baseFont : rtbInfo.AppendText(" to enter adjustments.")
        End If
    End Sub
    Private Sub txbNewUnbudExp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txbNewUnbudExp.Click
        rtbInfo.Clear()
        rtbInfo.SelectionFont = New Font(baseFont.FontFamily, baseFont.Size, FontStyle.Bold Or FontStyle.Underline)
        rtbInfo.AppendText("New Unbudgeted Expenses" & vbLf & vbLf)
        rtbInfo.SelectionFont = baseFont
        If FirstRecon Then
            rtbInfo.AppendText("This value can be ignored.  " _
            & "During the initial reconciliation it represents the credit and debt balances that you entered when you set up the budget.  This field will only be used in subsequent reconciliations.")
        Else
            ' The advice to enter a negative income adjustment matches lbl1234_Click, which passes
            ' the negated unbudgeted-expense amount to a new BudgetManager.
            rtbInfo.AppendText("Represents expenses that were entered since the last saved reconciliation but not assigned to any budget category.  They were assigned to the category 'Free'.  " _
            & "This reduces Free Assets because these expenses were not budgeted." & vbLf & vbLf _
            & "If you want to maintain the same level of Free Assets as the previous reconciliation, you should either change the transactions " _
            & "that were assigned to 'Free' (assign them to a normal category) or budget less income by entering a negative value as an income adjustment in the Budget Manager " _
            & "(so that a corresponding value appears in the New Unbudgeted Income field).  Otherwise Free " _
            & "Assets will be decreased by this value." & vbLf & vbLf _
            & "Click on the number ")
            rtbInfo.SelectionFont = New Font(baseFont.FontFamily, baseFont.Size, FontStyle.Bold) : rtbInfo.SelectionColor = Color.Blue
            rtbInfo.AppendText("2") : rtbInfo.SelectionColor = Color.Black : rtbInfo.SelectionFont = baseFont
            rtbInfo.AppendText(" to correct these transactions or enter adjustments." & vbLf & vbLf _
            & "Click 'Details' to see a list of these unbudgeted expenses.")
        End If
    End Sub
    Private Sub txbNewUnbudInc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txbNewUnbudInc.Click
        rtbInfo.Clear()
        rtbInfo.SelectionFont = New Font(baseFont.FontFamily, baseFont.Size, FontStyle.Bold Or FontStyle.Underline)
        rtbInfo.AppendText("New Unbudgeted Income" & vbLf & vbLf)
        rtbInfo.SelectionFont = baseFont
        If FirstRecon Then
            rtbInfo.AppendText("This value can be ignored.  " _
            & "During the initial reconciliation it represents the initial balances that you entered when you set up the budget.  This field will only be used in subsequent reconciliations.")
        Else
            rtbInfo.AppendText("Represents income (transactions posted as Income) that was received since the last saved reconciliation " _
            & "but has not been allocated to the budget and will not be " _
            & "allocated according to the automatic income allocation schedule." & vbLf & vbLf _
            & "If you want to maintain the same level of Free Assets as the previous reconciliation, you should enter this value as an income allotment " _
            & "in the Budget Manager.  Otherwise Free Assets will be increased by this value." & vbLf & vbLf _
            & "Click on the number ")
            rtbInfo.SelectionFont = New Font(baseFont.FontFamily, baseFont.Size, FontStyle.Bold) : rtbInfo.SelectionColor = Color.Blue
            rtbInfo.AppendText("3") : rtbInfo.SelectionColor = Color.Black : rtbInfo.SelectionFont = baseFont
            rtbInfo.AppendText(" to open the Budget Manager." & vbLf & vbLf _
            & "Click 'Details' to see an analysis of this unbudgeted income.")
        End If
    End Sub
    ''' <summary>
    ''' With a negative undistributed amount, only the warning and correction advice are shown and
    ''' the handler exits early. A negative available amount adds a note and then continues with the
    ''' general comfort-level guidance.
    ''' </summary>
    Private Sub txbFree_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txbFree.Click
        rtbInfo.Clear()
        rtbInfo.SelectionFont = New Font(baseFont.FontFamily, baseFont.Size, FontStyle.Bold Or FontStyle.Underline)
        rtbInfo.AppendText("Free Assets" & vbLf & vbLf)
        rtbInfo.SelectionFont = baseFont
        rtbInfo.AppendText("Represents available funds that are not spoken for in current or future budget allocation plans.  " _
        & "In other words, if all debts were paid and all budget categories were used down to a zero balance " _
        & "and paychecks were received exactly on schedule, this is the amount of money that would be left over " _
        & "in checking and cash accounts at the end of the current income cycle.  " _
        & "You can think of Free Assets as a safety buffer.  Click the 'Details' button to see the Free Assets calculation." & vbLf)
        If BudgetedUndistrib < 0 Then
            rtbInfo.SelectionColor = Color.Blue : rtbInfo.SelectionFont = New Font(baseFont.FontFamily, baseFont.Size, FontStyle.Bold)
            rtbInfo.AppendText(vbLf & "WARNING!  Budgeted Undistributed Income is negative and will cause Free Assets to be misleading.  " _
            & "This should be corrected immediately before proceeding with the reconciliation." & vbLf)
            rtbInfo.SelectionFont = baseFont : rtbInfo.SelectionBullet = True : rtbInfo.SelectionHangingIndent = 15
            rtbInfo.AppendText("You have allocated more to expense categories than you have allocated as income.  " _
            & "Free Assets will be increased by this discrepancy because the reconciliation algorithm is assuming that you will " _
            & "not spend anything until you have received enough income to bring this to a positive value.  " _
            & "To correct this, you should enter negative Allocation Adjustments for expense categories in the Budget Manager " _
            & "until Unbudgeted Income is positive." & vbLf)
            rtbInfo.SelectionFont = New Font(baseFont.FontFamily, baseFont.Size, FontStyle.Bold)
            rtbInfo.AppendText("Double-click on the Free Assets field to enter adjustments.")
            Exit Sub
        ElseIf BudgetedAvailable < 0 Then
            rtbInfo.SelectionColor = Color.Blue : rtbInfo.SelectionFont = New Font(baseFont.FontFamily, baseFont.Size, FontStyle.Bold)
            rtbInfo.AppendText(vbLf & "NOTE!  Budgeted Available is negative and could cause Free Assets to be somewhat misleading." & vbLf)
            rtbInfo.SelectionFont = baseFont : rtbInfo.SelectionBullet = True : rtbInfo.SelectionHangingIndent = 15
            rtbInfo.SelectionColor = Color.Black
            rtbInfo.AppendText("This means that you have overspent your budget allotments.  " _
            & "Free Assets will be increased by this negative value, because the reconciliation algorithm is assuming that you will " _
            & "not spend any more until you have received and allocated enough income to make Budgeted Available positive.  " _
            & "You should take steps to make this positive as soon as possible, either by spending less or by allocating more income to expenses." & vbLf)
            rtbInfo.SelectionBullet = False : rtbInfo.SelectionHangingIndent = 0
        End If
        rtbInfo.SelectionColor = Color.Blue
        rtbInfo.AppendText(vbLf & "You should identify a comfort level for Free Assets and target that level permanently.  " _
        & "This comfort level can be different for each person.  It depends on your average credit balance, your average budget balance, " _
        & "your monthly variability of expenses and income, and your level of risk aversion.  Start with a conservative level, and adjust it " _
        & "as you learn what " _
        & "buffer is appropriate for you." & vbLf & vbLf)
        rtbInfo.SelectionColor = Color.Black
        ' The first reconciliation omits the 'Free' category advice, because lbl2 and the
        ' Free-category route are hidden on that screen.
        If FirstRecon Then
            rtbInfo.AppendText("If you want to adjust Free Assets, you can do so by adjusting the amount of budgeted income." & vbLf)
        Else
            rtbInfo.AppendText("If you still want to adjust Free Assets after completing steps 1-3, you can do so by " _
            & "adjusting the amount of budgeted income or assigning expenses to the budget category 'Free'." & vbLf)
        End If
        rtbInfo.SelectionBullet = True : rtbInfo.SelectionHangingIndent = 15
        rtbInfo.AppendText("Reducing Budgeted Income would increase Free Assets, and increasing Budgeted Income would decrease Free Assets.  This can be " _
        & "done by entering an income adjustment in the Budget Manager or changing periodical allotments of income categories." & vbLf)
        If Not FirstRecon Then
            rtbInfo.AppendText("Alternatively, assigning existing expenses to 'Free' would reduce Free Assets, and changing expenses " _
            & "already assigned to 'Free' to a normal category would increase Free Assets.  This can be done by finding and changing existing transactions." & vbLf)
        End If
        rtbInfo.SelectionBullet = False : rtbInfo.SelectionHangingIndent = 0
        rtbInfo.AppendText(vbLf)
        If FirstRecon Then
            rtbInfo.SelectionFont = New Font(baseFont.FontFamily, baseFont.Size, FontStyle.Bold)
            rtbInfo.AppendText("Click 'Adjust' to enter adjustments.")
        Else
            rtbInfo.AppendText("Click on the number ")
            rtbInfo.SelectionFont = New Font(baseFont.FontFamily, baseFont.Size, FontStyle.Bold) : rtbInfo.SelectionColor = Color.Blue
            rtbInfo.AppendText("4") : rtbInfo.SelectionColor = Color.Black : rtbInfo.SelectionFont = baseFont
            rtbInfo.AppendText(" to enter adjustments.")
        End If
    End Sub
    ''' <summary>
    ''' The first-reconciliation instructions cover only the two steps visible on the reduced
    ''' screen. Later reconciliations list steps 1-4, each with a blue digit matching the clickable
    ''' labels.
    ''' </summary>
    Private Sub cbtInstructions_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbtInstructions.Click
        rtbInfo.Clear()
        rtbInfo.SelectionFont = New Font(baseFont.FontFamily, baseFont.Size, FontStyle.Bold Or FontStyle.Underline)
        rtbInfo.AppendText("Instructions: " & vbLf & vbLf)
        rtbInfo.SelectionFont = baseFont
        If FirstRecon Then
            ' This single-line If spans the continued string, so the whole paragraph is appended
            ' only when GetInput was called with True.
            If Initialization Then rtbInfo.AppendText("First confirm that Current Assets is an accurate reflection of your actual account balances.  " _
            & "You can see the calculation for Current Assets by clicking on the 'Details' button next to the Free Assets field." & vbLf _
            & "If Current Assets isn't accurate, you should open up the Account Manager and adjust the accounts as necessary before " _
            & "proceeding with this reconciliation.  You will either need to post, change, or delete transactions to balance the accounts." & vbLf & vbLf)
            rtbInfo.SelectionHangingIndent = 15
            rtbInfo.AppendText("1.  Adjust Free Assets to your desired comfort level.  This is done by entering positive or negative Income " _
            & "allotments in the Budget Manager.  Double-click on the Free Assets field to initiate this adjustment, and see the help " _
            & "instructions for the Free Assets field for more details." & vbLf & vbLf _
            & "2.  When Free Assets are at your desired level, click Save to save your Free Assets position for the next reconciliation.")
        Else
            rtbInfo.SelectionHangingIndent = 15
            rtbInfo.AppendText("1.  Correct Missed Cash Expenses so that it equals 0.  This is done by posting or changing cash expense transactions " _
            & "or entering expense adjustments in the Budget Manager.  Click on the number ")
            rtbInfo.SelectionFont = New Font(baseFont.FontFamily, baseFont.Size, FontStyle.Bold) : rtbInfo.SelectionColor = Color.Blue
            rtbInfo.AppendText("1") : rtbInfo.SelectionColor = Color.Black : rtbInfo.SelectionFont = baseFont
            rtbInfo.AppendText(" to initiate." & vbLf & vbLf _
            & "2.  Adjust New Unbudgeted Expenses to equal 0 (unless you specifically want to decrease Free Assets).  This is done " _
            & "by changing the Category of the transactions assigned to 'Free'.  Click on the number ")
            rtbInfo.SelectionFont = New Font(baseFont.FontFamily, baseFont.Size, FontStyle.Bold) : rtbInfo.SelectionColor = Color.Blue
            rtbInfo.AppendText("2") : rtbInfo.SelectionColor = Color.Black : rtbInfo.SelectionFont = baseFont
            rtbInfo.AppendText(" to initiate." & vbLf & vbLf _
            & "3.  Adjust New Unbudgeted Income to equal 0 (unless you specifically want to increase Free Assets).  This is done by " _
            & "entering a Manual Income Allotment in the Budget Manager.  Click on the number ")
            rtbInfo.SelectionFont = New Font(baseFont.FontFamily, baseFont.Size, FontStyle.Bold) : rtbInfo.SelectionColor = Color.Blue
            rtbInfo.AppendText("3") : rtbInfo.SelectionColor = Color.Black : rtbInfo.SelectionFont = baseFont
            rtbInfo.AppendText(" to initiate." & vbLf & vbLf _
            & "4.  Adjust Free Assets to your desired comfort level.  This is done by repeating steps 2 and 3.  Click on the number ")
            rtbInfo.SelectionFont = New Font(baseFont.FontFamily, baseFont.Size, FontStyle.Bold) : rtbInfo.SelectionColor = Color.Blue
            rtbInfo.AppendText("4") : rtbInfo.SelectionColor = Color.Black : rtbInfo.SelectionFont = baseFont
            rtbInfo.AppendText(" to initiate." & vbLf & vbLf)
            rtbInfo.SelectionHangingIndent = 0
            rtbInfo.AppendText("When Missed Expenses = 0 and Free Assets are at your desired level, Save the reconciliation.")
        End If
    End Sub
    ''' <summary>
    ''' Closes any open MDI child with the same form name, then opens a new one so its contents
    ''' reflect the current values. The Name comparison uses the VB default instance of the form
    ''' class.
    ''' </summary>
    Private Sub cbtDtLastFree_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbtDtLastFree.Click
        For Each frmForm As Form In Form.ActiveForm.MdiChildren
            If frmForm.Name = ReconHistory.Name Then
                frmForm.Close()
            End If
        Next
        Dim ReconHist As New ReconHistory
        ReconHist.MdiParent = Form.ActiveForm : ReconHist.Show()
    End Sub
    Private Sub cbtDtUnbExp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cbtDtUnbExp.Click
        For Each frmForm As Form In Form.ActiveForm.MdiChildren
            If frmForm.Name = ReconUnbExp.Name Then
                frmForm.Close()
            End If
        Next
        Dim ReconUnbExpDetails As New ReconUnbExp
        ReconUnbExpDetails.MdiParent = Form.ActiveForm
        ' Receives the displayed currency text, not the Decimal.
        ReconUnbExpDetails.GetInput(txbNewUnbudExp.Text)
        ReconUnbExpDetails.Show()
    End Sub
    Private Sub cbtDtUnbInc_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cbtDtUnbInc.Click
        For Each frmForm As Form In Form.ActiveForm.MdiChildren
            If frmForm.Name = ReconUnbInc.Name Then
                frmForm.Close()
            End If
        Next
        Dim ReconUnbIncDetails As New ReconUnbInc
        ' Passes the income still to be allotted and the early income used in the New Unbudgeted
        ' Income formula, so the breakdown can be shown.
        ReconUnbIncDetails.GetInput(txbNewUnbudInc.Text, TBBudg, EarlyInc)
        ReconUnbIncDetails.MdiParent = Form.ActiveForm : ReconUnbIncDetails.Show()
    End Sub
    Private Sub cbtDtFreeAssets_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cbtDtFreeAssets.Click
        For Each frmForm As Form In Form.ActiveForm.MdiChildren
            If frmForm.Name = ReconFreeCalc.Name Then
                frmForm.Close()
            End If
        Next
        Dim ReconFAIncDetails As New ReconFreeCalc
        ' Passes each term of the Free Assets formula so the calculation window can lay it out.
        ReconFAIncDetails.GetInput(CheckBal, CashBal, RecvBal, CredBal, EarlyInc, BudgetedAvailable, TBBudg, BudgetedUndistrib)
        ReconFAIncDetails.MdiParent = Form.ActiveForm : ReconFAIncDetails.Show()
    End Sub

    ''' <summary>
    ''' Maps the clicked label to a mode string and the matching field value, then shows ReconAction
    ''' modally and routes on its Action text. The double-click handlers call this with a label as
    ''' sender and Nothing for e, so only sender may be relied on.
    ''' </summary>
    Private Sub lbl1234_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl1.Click, lbl2.Click, lbl3.Click, lbl4.Click
        Dim varNumAmt As Decimal
        Dim varMenu As New ReconAction
        If sender Is lbl1 Then
            varNumAmt = CType(txbMissed.Text, Decimal)
            varMenu.GetInput("Missed", varNumAmt)
        ElseIf sender Is lbl2 Then
            varNumAmt = CType(txbNewUnbudExp.Text, Decimal)
            varMenu.GetInput("Unb Expense", varNumAmt)
        ElseIf sender Is lbl3 Then
            varNumAmt = CType(txbNewUnbudInc.Text, Decimal)
            varMenu.GetInput("Unb Income", varNumAmt)
        ElseIf sender Is lbl4 Then
            varNumAmt = CType(txbFree.Text, Decimal)
            ' The mode for Free Assets follows the same precedence as elsewhere: negative
            ' undistributed first, then first reconciliation, then the normal case.
            If BudgetedUndistrib < 0 Then
                varMenu.GetInput("Free Assets NegBU", varNumAmt)
            ElseIf FirstRecon Then
                varMenu.GetInput("Free Assets First", varNumAmt)
            Else
                varMenu.GetInput("Free Assets", varNumAmt)
            End If
        End If
        varMenu.ShowDialog()
        ' Any dialog result other than Cancel is acted on. An Action string not listed below does
        ' nothing.
        If varMenu.DialogResult <> DialogResult.Cancel Then
            Select Case varMenu.Action
                Case "Post"
                    Dim PostDialog As New TransPost
                    PostDialog.ShowDialog()
                Case "UnbExp"
                    ' Same close-and-reopen handling as cbtDtUnbExp_Click, so the list reflects
                    ' the current amount.
                    For Each frmForm As Form In Form.ActiveForm.MdiChildren
                        If frmForm.Name = ReconUnbExp.Name Then
                            frmForm.Close()
                        End If
                    Next
                    Dim UnbBExpWindow As New ReconUnbExp
                    UnbBExpWindow.MdiParent = Form.ActiveForm
                    UnbBExpWindow.GetInput(txbNewUnbudExp.Text)
                    UnbBExpWindow.Show()
                Case "Free"
                    Dim strCategory As String = "Free"
                    Dim strCatIncStatus As String = "Special"
                    ' Opens the ledger for the Free category by its stored ID, with the "Special"
                    ' status string.
                    Dim intCategoryID As Integer = pblFreeCatID
                    Dim CatLedgerWindow As New CategoryLedger
                    CatLedgerWindow.GetInput(strCategory, intCategoryID, strCatIncStatus)
                    CatLedgerWindow.MdiParent = Form.ActiveForm
                    CatLedgerWindow.Show()
                Case "Search"
                    ' Unlike the detail windows, an open search window is reused: it is restored
                    ' if minimized, brought forward, and no second window is created.
                    For Each frmForm As Form In Form.ActiveForm.MdiChildren
                        If frmForm.Name = TransSearch.Name Then
                            If frmForm.WindowState = FormWindowState.Minimized Then frmForm.WindowState = FormWindowState.Normal
                            frmForm.BringToFront()
                            Exit Sub
                        End If
                    Next
                    Dim SearchWindow As New TransSearch
                    SearchWindow.MdiParent = Form.ActiveForm : SearchWindow.Show()
                Case "Adjust"
                    For Each frmForm As Form In Form.ActiveForm.MdiChildren
                        ' An existing manager is reused, and only its tab and adjustment column
                        ' are chosen: expense adjustments for lbl1, expense all-adjustments for
                        ' lbl4 with a negative undistributed amount, and income otherwise.
                        ' PerformClick reveals the column when hidden, and focus moves to the
                        ' first box only once it shows. No amount is passed on this path.
                        If frmForm.Name = BudgetManager.Name Then
                            If frmForm.WindowState = FormWindowState.Minimized Then frmForm.WindowState = FormWindowState.Normal
                            frmForm.BringToFront()
                            Dim NewManager As BudgetManager = frmForm
                            If sender Is lbl1 Then
                                NewManager.tabMain.SelectedTab = NewManager.tabExpense
                                If NewManager.ShowExpAdj = False Then NewManager.cbtShowExpAdj.PerformClick()
                                If NewManager.ShowExpAdj = True Then NewManager.dyntxbExpAdj(0).Select()
                            ElseIf sender Is lbl4 And BudgetedUndistrib < 0 Then
                                NewManager.tabMain.SelectedTab = NewManager.tabExpense
                                If NewManager.ShowAllAdj = False Then NewManager.cbtShowAllAdj.PerformClick()
                                If NewManager.ShowAllAdj = True Then NewManager.dyntxbAvlAdj(0).Select()
                            Else
                                NewManager.tabMain.SelectedTab = NewManager.tabIncome
                                If NewManager.ShowAllAdj = False Then NewManager.cbtShowIncAll.PerformClick()
                                If NewManager.ShowAllAdj = True Then NewManager.dyntxbAllAdj(0).Select()
                            End If
                            Exit Sub
                        End If
                    Next
                    ' A new manager receives a mode, the warning flag and an amount. lbl2 sends
                    ' the unbudgeted expenses negated, so 150 becomes a -150 income adjustment.
                    ' lbl4 sends 0, or the negative undistributed amount in ExpAll mode; lbl1 and
                    ' lbl3 send the field value unchanged.
                    Dim ManagerWindow As New BudgetManager
                    ManagerWindow.MdiParent = Form.ActiveForm
                    If sender Is lbl1 Then
                        ManagerWindow.GetInput("Exp", BUndistrWarningShown, varNumAmt)
                    ElseIf sender Is lbl4 And BudgetedUndistrib < 0 Then
                        ManagerWindow.GetInput("ExpAll", BUndistrWarningShown, BudgetedUndistrib)
                    ElseIf sender Is lbl4 Then
                        ManagerWindow.GetInput("IncAll", BUndistrWarningShown, 0)
                    ElseIf sender Is lbl2 Then
                        ManagerWindow.GetInput("IncAll", BUndistrWarningShown, varNumAmt * -1)
                    Else
                        ManagerWindow.GetInput("IncAll", BUndistrWarningShown, varNumAmt)
                    End If
                    ManagerWindow.Show()
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Each field's double-click reuses the handler of its Details button or numbered label, so
    ''' both gestures stay identical.
    ''' </summary>
    Private Sub txbLastFree_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txbLastFree.DoubleClick
        cbtDtLastFree_Click(Nothing, Nothing)
    End Sub
    Private Sub txbMissed_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txbMissed.DoubleClick
        lbl1234_Click(lbl1, Nothing)
    End Sub
    Private Sub txbNewUnbudExp_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txbNewUnbudExp.DoubleClick
        lbl1234_Click(lbl2, Nothing)
    End Sub
    Private Sub txbNewUnbudInc_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txbNewUnbudInc.DoubleClick
        lbl1234_Click(lbl3, Nothing)
    End Sub
    Private Sub txbFree_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txbFree.DoubleClick
        lbl1234_Click(lbl4, Nothing)
    End Sub
    ''' <summary>
    ''' On a first reconciliation the numbered labels are hidden, and this button serves as the
    ''' route to the Free Assets action menu.
    ''' </summary>
    Private Sub cbtAdjust_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbtAdjust.Click
        lbl1234_Click(lbl4, Nothing)
    End Sub

#End Region
#Region "Variables"
    'Startup items
    Dim baseFont As System.Drawing.Font
    'Reconciliation screen items
    Dim FirstRecon, FirstActivation As Boolean
    'Backend variables
    Dim CheckBal As Decimal
    ''' <summary>
    ''' Taken directly from pblCash rather than queried.
    ''' </summary>
    Dim CashBal As Decimal
    Dim RecvBal As Decimal
    Dim CredBal As Decimal
    ''' <summary>
    ''' Checking + cash + receivables - credit, as computed in RefreshRecon. It is checked by the
    ''' negative Current Assets note.
    ''' </summary>
    Dim CurrAsst As Decimal
    Dim BudgetedAvailable As Decimal
    ''' <summary>
    ''' Income still to be allotted between today and the end of each category's cycle, rounded to
    ''' cents.
    ''' </summary>
    Dim TBBudg As Decimal
    Dim BudgetedUndistrib As Decimal
    ''' <summary>
    ''' Copied from pblEarlyInc. It is added to the budget assumptions and subtracted from New
    ''' Unbudgeted Income.
    ''' </summary>
    Dim EarlyInc As Decimal
    ''' <summary>
    ''' Sum of budgeted available, budgeted undistributed, the still-to-be-allotted income and early
    ''' income. It is subtracted from Current Assets to give Free Assets.
    ''' </summary>
    Dim BudgAssump As Decimal
    ''' <summary>
    ''' Current Free Assets minus the last saved Free Assets. It feeds the missed-expense formula
    ''' and is saved as FAChange.
    ''' </summary>
    Dim FreeAssetChange As Decimal
    ''' <summary>
    ''' pnlWidth is the help pane width to restore and formWidth is the form width without the pane,
    ''' kept in step by the hide and show handlers.
    ''' </summary>
    Dim pnlWidth, formWidth As Integer
    ''' <summary>
    ''' Reset on each refresh, set by DisplayWarnings, and forwarded to a new BudgetManager.
    ''' </summary>
    Dim BUndistrWarningShown As Boolean
    Dim BAvailWarningShown As Boolean
    Dim CAsstWarningShown As Boolean
    ''' <summary>
    ''' Set only through GetInput; read only by the first-reconciliation instructions.
    ''' </summary>
    Dim Initialization As Boolean
#End Region

End Class
