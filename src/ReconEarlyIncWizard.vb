' Builds a dialog that lists every non-archived income category with a nonzero allotment, works
' out the budget period each one currently falls in, and lets the user enter income received early
' or still owed late. RefreshWiz reads the categories through the shared OleDb connection into
' IncTable, computes each row's period from the upcoming Sunday, and lays out one block of labels
' and two textboxes per row in pnlMain. Edits flow from the textboxes into IncTable's Early and
' Late columns through GetAdjustments, and AdjustTotals then sums those columns into
' txbTotalEarly. The select button reruns that parse and closes with OK only when every entry is
' numeric, while the ADJ link rebuilds everything after a cycle change.
Imports System.Data.OleDb

''' <summary>
''' The dialog closes with DialogResult OK only through cbtSelect after every entry parses, and with
''' Cancel through cbtClose; the net early amount is left as currency text in txbTotalEarly.
''' </summary>
Public Class ReconEarlyIncWizard

    'a datatable will hold all account IDs and balances
    Dim IncTable As DataTable
    'arrays for dynamic textboxes
    Dim dynlblIncome(0) As Label
    Dim dynlblPeriod(0) As Label
    Dim dynlblAllot(0) As Label
    Dim dynlblCurrent(0) As Label
    Dim dynlblBar(0) As Label
    Dim dynlblEarly(0) As Label
    Dim dyntxbEarly(0) As TextBox
    Dim dynlblLate(0) As Label
    Dim dyntxbLate(0) As TextBox
    ''' <summary>
    ''' Only Biweekly rows get an ADJ label, so slots for other periods stay Nothing and never match
    ''' a sender in AdjBiWeekly.
    ''' </summary>
    Dim dynlblAdjBiWk(0) As Label

    'HdrOrigLoc is original left of pnlHeader.  Used for h scrolling
    Dim HdrOrigLoc As Integer
    'ScrollWidth is width of pnlMain that should trigger a scrollbar.  Used for hscrolling
    Dim ScrollWidth As Integer
    'CancelAction is used to abort action when terminating error is detected
    Dim CancelAction As Boolean
    'Checking is set from a box's Leave until its check has run, so that the Leave raised by a message's Focus does not check again
    Dim Checking As Boolean
    'Tips is the tooltip control
    Dim Tips As New ToolTip()

#Region "Load"

    Private Sub ReconEarlyIncWizard_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        ' Tooltip timings are in milliseconds: tips appear after 400 and stay up for 10 seconds.
        Tips.AutomaticDelay = 400
        Tips.AutoPopDelay = 10000

        lblPolicy.Text = "Follow the instructions below for each automatic income source, identifying the time periods for which income has been received.  Note that the time period represents the period when the income was earned."
        Tips.SetToolTip(lblHdrIncome, "Click on the income names to check for incorrectly entered income receipts." + vbLf + "Click here to read more about manually allocated income.")
        Tips.SetToolTip(cbtHistory, "Display ledger of all income receipts sorted by date")
        Tips.SetToolTip(cbtSelect, "Transfer 'Total Early Income' to reconciliation")

        'get original x location of HdrPanel
        HdrOrigLoc = pnlHeader.Location.X

        ' HdrOrigLoc is captured just above, before any scrolling can happen, because the scroll
        ' handlers measure the header's offset from it; RefreshWiz then builds the rows and the
        ' first total.
        RefreshWiz()

    End Sub

    ''' <summary>
    ''' Hands pnlMain to ClearAndDisposeControls before RefreshWiz rebuilds the rows; only
    ''' AdjBiWeekly calls it.
    ''' </summary>
    Private Sub RemoveDynamicControls()

        ClearAndDisposeControls(pnlMain)

    End Sub

    ''' <summary>
    ''' Rebuilds IncTable and the row controls in pnlMain from the database and expects pnlMain to
    ''' hold no earlier rows, which is why AdjBiWeekly clears the panel first.
    ''' </summary>
    Private Sub RefreshWiz()

        ' 365.25 / 12: every month is treated as 30.4375 days so that months are equal in length,
        ' which is why the month and half-month periods below do not match calendar months.
        Dim AvgDaysPerMonth As Single = 30.4375
        Dim cmd As OleDbCommand
        Dim I, X, Y, CtlShift As Integer

        'used for semi-monthly income
        Dim DaysSinceStartMonth As Single

        'Used to determine this year's weeks
        Dim CurrentWeek As Integer
        ' SummaryCutOff is the Sunday ending the current Monday-to-Sunday week: Weekday with
        ' FirstDayOfWeek.Monday returns 1 for Monday through 7 for Sunday, so a Wednesday (3) adds
        ' 4 days and a Sunday (7) adds none.
        Dim SummaryCutOff As Date
        Dim IncRow As DataRow
        Dim DefRow, DefCol As Integer
        'shift variables
        Dim ShiftRow, ShiftCol As Integer

        '******** SET UP WORK TABLE ********
        'all rows are created from current cycle start forward.  So, it never does backward.

        'set up summary period cutoff variables
        'This uses a Monday to Sunday week (rows are titled with bottom of the shown period
        'so weekends are on the same row). 
        SummaryCutOff = Today.AddDays(7 - Weekday(Today, FirstDayOfWeek.Monday))

        ' Holds a month number from 1 to 12 in the equal-length calendar. Example: a cutoff on day
        ' 45 gives 45 / 30.4375 = 1.48, ceiling 2 (February). Day 366 would give 13, so it is
        ' clamped to 12.
        CurrentWeek = Math.Min(Math.Ceiling(SummaryCutOff.DayOfYear / AvgDaysPerMonth), 12)
        ' This is the number of days from the cutoff to the end of that equal-length month. For
        ' day 45: 2 * 30.4375 - 45 = 15.875. The Max keeps the clamped case from going negative:
        ' 12 * 30.4375 - 366 = -0.75 becomes 0.
        DaysSinceStartMonth = Math.Max(CurrentWeek * AvgDaysPerMonth - SummaryCutOff.DayOfYear, 0)

        ' Start and End hold each income's current period, and Early and Late hold the parsed
        ' textbox amounts; AdjustTotals reads only these columns, never the textboxes.
        IncTable = New DataTable("IncTB")
        IncTable.Columns.Add("ID", Type.GetType("System.Single"))
        IncTable.Columns.Add("Nm")
        IncTable.Columns.Add("Dscr")
        IncTable.Columns.Add("Period")
        IncTable.Columns.Add("CycleSt", Type.GetType("System.DateTime"))
        IncTable.Columns.Add("Allot", Type.GetType("System.Decimal"))
        IncTable.Columns.Add("Start", Type.GetType("System.DateTime"))
        IncTable.Columns.Add("End", Type.GetType("System.DateTime"))
        IncTable.Columns.Add("Early", Type.GetType("System.Decimal"))
        IncTable.Columns.Add("Late", Type.GetType("System.Decimal"))

        ' Only active income categories with a nonzero allotment are listed, in List_Position
        ' order, which is also the on-screen row order. The column order here must match the
        ' ordinal Get calls below.
        cmd = New OleDbCommand("SELECT CatInc_ID, Name, Periodicity, Per_Start, Per_Allotment, Description " & _
            "FROM Categories WHERE Type = 'Income' AND Per_Allotment <> 0 AND IsArchived = FALSE " & _
            "ORDER BY List_Position", PublicVariables.pblConnectionObject)

        PublicVariables.pblConnectionObject.Open()
        Dim InTable As OleDb.OleDbDataReader
        ' CloseConnection makes the shared connection close when InTable.Close runs after the
        ' loop.
        InTable = cmd.ExecuteReader(CommandBehavior.CloseConnection)
        While InTable.Read()
            IncRow = IncTable.NewRow()
            IncRow("ID") = InTable.GetValue(0)
            IncRow("Nm") = InTable.GetString(1)
            IncRow("Period") = InTable.GetString(2)
            IncRow("CycleSt") = InTable.GetDateTime(3)
            IncRow("Allot") = InTable.GetValue(4)
            IncRow("Dscr") = InTable.GetString(5)
            ' Entries start at zero; GetAdjustments overwrites them from the textboxes.
            IncRow("Early") = 0
            IncRow("Late") = 0
            ' The Period text must match one of these cases exactly; any other value leaves Start
            ' and End as DBNull.
            Select Case CStr(IncRow("Period"))
                ' Daily income uses the same Monday-to-Sunday week as weekly: Start is the Monday
                ' six days before the cutoff.
                Case "Daily"
                    IncRow("Start") = SummaryCutOff.AddDays(-6)
                    IncRow("End") = SummaryCutOff

                Case "Weekly"
                    IncRow("Start") = SummaryCutOff.AddDays(-6)
                    IncRow("End") = SummaryCutOff

                Case "Biweekly"
                    ' This counts whole weeks from the cycle start to today. An even count means
                    ' this week opens a two-week period, which runs from this Monday to the Sunday
                    ' after next (cutoff + 7). An odd count means the period began the Monday
                    ' before last (cutoff - 13). Example: 21 days is 3 weeks, which is odd, so the
                    ' period ends this Sunday.
                    If Math.Floor(Today.Subtract(IncRow("CycleSt")).Days / 7) Mod 2 = 0 Then
                        IncRow("Start") = SummaryCutOff.AddDays(-6)
                        IncRow("End") = SummaryCutOff.AddDays(7)
                    Else
                        IncRow("Start") = SummaryCutOff.AddDays(-13)
                        IncRow("End") = SummaryCutOff
                    End If

                Case "Semi-monthly"
                    ' If at least half a month (15.21875 days) remains, the cutoff is in the first
                    ' half. With 15.875 remaining: Start = cutoff + (15.875 - 30.4375 + 1) =
                    ' cutoff - 13.5625 and End = cutoff + (15.875 - 15.21875) = cutoff + 0.65625.
                    ' The fractional days carry into the time of day.
                    If DaysSinceStartMonth >= AvgDaysPerMonth / 2 Then
                        IncRow("Start") = SummaryCutOff.AddDays(DaysSinceStartMonth - AvgDaysPerMonth + 1)
                        IncRow("End") = SummaryCutOff.AddDays(DaysSinceStartMonth - AvgDaysPerMonth / 2)
                    Else
                        ' The second half runs from one day after the month's midpoint to the
                        ' month's end. With 5 days remaining: Start = cutoff + (5 - 15.21875 + 1)
                        ' = cutoff - 9.21875, End = cutoff + 5.
                        IncRow("Start") = SummaryCutOff.AddDays(DaysSinceStartMonth - AvgDaysPerMonth / 2 + 1)
                        IncRow("End") = SummaryCutOff.AddDays(DaysSinceStartMonth)
                    End If

                Case "Monthly"
                    ' The period runs from one day after the previous equal-length month ends to
                    ' this month's end. With 15.875 remaining: Start = cutoff - 13.5625, End =
                    ' cutoff + 15.875.
                    IncRow("Start") = SummaryCutOff.AddDays(DaysSinceStartMonth - AvgDaysPerMonth + 1)
                    IncRow("End") = SummaryCutOff.AddDays(DaysSinceStartMonth)

                Case "Yearly"
                    ' Start steps back DayOfYear - 1 days to January 1 of the cutoff's year. End
                    ' goes one year ahead and then back by that date's DayOfYear, which lands on
                    ' December 31 of the cutoff's year, leap years included.
                    IncRow("Start") = SummaryCutOff.AddDays((SummaryCutOff.DayOfYear - 1) * -1)
                    IncRow("End") = SummaryCutOff.AddYears(1).AddDays(SummaryCutOff.AddYears(1).DayOfYear * -1)

            End Select

            IncTable.Rows.Add(IncRow)
        End While
        InTable.Close()

        'fill datagrid with accounts
        If IncTable.Rows.Count <= 0 Then
            'insert label that says there are no summary counts
            Dim txtMessage As New TextBox()
            ' With no incomes, a read-only message box replaces the grid, and the routine leaves
            ' before the arrays are resized or any handlers are attached.
            txtMessage.Location = New Point(200, 50)
            txtMessage.Size = New Size(370, 20)
            txtMessage.Text = "There are no automatically allocated incomes."
            txtMessage.TextAlign = HorizontalAlignment.Center
            txtMessage.BackColor = Color.Gold
            txtMessage.Font = New Font("Arial", 12, FontStyle.Bold)
            txtMessage.ReadOnly = True
            pnlMain.Controls.Add(txtMessage)
            'if there are no accounts, cannot select
            txtMessage.Select(0, 0)
            Me.Cursor = Cursors.Default
            'set Total Early to 0
            txbTotalEarly.Text = Format(0, "c")
            ' The total is set above because this path skips AdjustTotals.
            Exit Sub
        End If
        'start building datagrid

        X = IncTable.Rows.Count
        ' Each array gets one slot per row; ReDim without Preserve starts new arrays, dropping
        ' references to controls from an earlier build.
        ReDim dynlblIncome(X - 1)
        ReDim dynlblPeriod(X - 1)
        ReDim dynlblAllot(X - 1)
        ReDim dynlblCurrent(X - 1)
        ReDim dynlblAdjBiWk(X - 1)
        ReDim dynlblBar(X - 1)
        ReDim dyntxbEarly(X - 1)
        ReDim dyntxbLate(X - 1)
        ReDim dynlblEarly(X - 1)
        ReDim dynlblLate(X - 1)

        'pass definitions for width and alignment
        ShiftRow = 100
        ' ShiftRow is the tab index of the next early textbox. Starting at 100 keeps every entry
        ' box above the labels' 90, which KeyOps uses to tell entry boxes from other controls.
        DefRow = 7  'top shift
        DefCol = 5  'left/right shift
        CtlShift = 1          'internal control shift
        Y = 21      'control height
        ' Each income takes a 75-pixel block: the header strip at DefRow + 75 * I, the early entry
        ' one control height (21) lower and the late entry two lower. Row 2, for instance, starts
        ' at y 157, with its boxes at 178 and 199.
        ShiftCol = 75
        'account name
        Dim NameWidth As Integer = 180
        'periodicity
        Dim PeriodWidth As Integer = 100
        Dim AllotWidth As Integer = 100
        Dim CurrWidth As Integer = 270
        Dim AdjWidth As Integer = 30
        ' The instruction text sits at x 125 with width 430, and the entry box sits at 565 with
        ' width 90; early and late lines share these positions.
        Dim EntrySt As Integer = 120
        Dim EntryWd As Integer = 440
        Dim EntryBarWidth As Integer = 100

        For I = 0 To IncTable.Rows.Count - 1
            X = 0

            'add account button
            dynlblIncome(I) = New Label
            dynlblIncome(I).Location = New Point(X + DefCol, DefRow + ShiftCol * I)
            ' Each label is inset DefCol (5) on both sides of its column and is one pixel shorter
            ' than the 21-pixel height, leaving gaps that the bar added later fills.
            dynlblIncome(I).Size = New Size(NameWidth - DefCol * 2, Y - CtlShift)
            dynlblIncome(I).BackColor = Color.NavajoWhite
            dynlblIncome(I).Cursor = Cursors.Hand
            Dim StrName As String = CStr(IncTable.Rows(I)("Nm"))
            Dim StrDescr As String = ""
            ' Names longer than 24 characters are cut to 24 for display. The full name moves into
            ' the tooltip, followed by a line break only when a description follows it, so a
            ' 30-character name with a description gives a tooltip of the full name, a line feed
            ' and the description.
            If StrName.Length > 24 Then
                StrDescr = StrName
                If IncTable.Rows(I)("Dscr") <> "" Then StrDescr = StrDescr + vbLf
                StrName = StrName.Substring(0, 24)
            End If
            dynlblIncome(I).Text = StrName
            dynlblIncome(I).TextAlign = ContentAlignment.MiddleLeft
            dynlblIncome(I).Font = New Font("Arial", 9, FontStyle.Bold)
            dynlblIncome(I).ForeColor = Color.Blue
            dynlblIncome(I).TabIndex = 90
            Tips.SetToolTip(dynlblIncome(I), StrDescr & IncTable.Rows(I)("Dscr"))
            pnlMain.Controls.Add(dynlblIncome(I))
            ' Clicking the name opens that income's ledger; IncLedger finds the row by comparing
            ' the sender with these slots.
            AddHandler dynlblIncome(I).Click, AddressOf IncLedger
            X = X + NameWidth

            'add Periodicity
            dynlblPeriod(I) = New Label
            dynlblPeriod(I).Location = New Point(X + DefCol, DefRow + ShiftCol * I)
            dynlblPeriod(I).Size = New Size(PeriodWidth - DefCol * 2, Y - CtlShift)
            dynlblPeriod(I).BackColor = Color.NavajoWhite
            dynlblPeriod(I).Text = CStr(IncTable.Rows(I)("Period"))
            dynlblPeriod(I).TextAlign = ContentAlignment.MiddleCenter
            dynlblPeriod(I).TabIndex = 90
            pnlMain.Controls.Add(dynlblPeriod(I))
            X = X + PeriodWidth


            'add Allotment
            dynlblAllot(I) = New Label
            dynlblAllot(I).Location = New Point(X + DefCol, DefRow + ShiftCol * I)
            dynlblAllot(I).Size = New Size(AllotWidth - DefCol * 2, Y - CtlShift)
            dynlblAllot(I).BackColor = Color.NavajoWhite
            ' The "c" format renders the amount in the current culture's currency format.
            dynlblAllot(I).Text = Format(IncTable.Rows(I)("Allot"), "c")
            dynlblAllot(I).TextAlign = ContentAlignment.MiddleCenter
            dynlblAllot(I).TabIndex = 90
            pnlMain.Controls.Add(dynlblAllot(I))
            X = X + AllotWidth

            'add current period stamp
            dynlblCurrent(I) = New Label
            dynlblCurrent(I).Location = New Point(X + DefCol, DefRow + ShiftCol * I)
            dynlblCurrent(I).Size = New Size(CurrWidth - DefCol * 2, Y - CtlShift)
            dynlblCurrent(I).BackColor = Color.NavajoWhite
            ' This repeats the period cases from the table-building loop, so a new periodicity
            ' must be added in both places.
            Select Case CStr(IncTable.Rows(I)("Period"))
                Case "Daily"
                    dynlblCurrent(I).Text = Format(IncTable.Rows(I)("Start"), "dddd M/d/yy") & "  " & Chr(151) & Chr(151) & "  " & Format(IncTable.Rows(I)("End"), "dddd M/d/yy")
                    Tips.SetToolTip(dynlblCurrent(I), "Daily income is actually allocated on a weekly basis.")
                    dynlblCurrent(I).Cursor = Cursors.Help

                Case "Weekly", "Biweekly"
                    dynlblCurrent(I).Text = Format(IncTable.Rows(I)("Start"), "dddd M/d/yy") & "  " & Chr(151) & Chr(151) & "  " & Format(IncTable.Rows(I)("End"), "dddd M/d/yy")

                Case "Semi-monthly"

                    ' Uses the same test as the table loop, so the half shown matches Start and
                    ' End. CurrentWeek supplies the month to DateSerial, so a cutoff on day 45
                    ' shows February of the cutoff's year.
                    If DaysSinceStartMonth >= AvgDaysPerMonth / 2 Then
                        'display first half of month
                        dynlblCurrent(I).Text = "1st half of " & Format(DateSerial(SummaryCutOff.Year, CurrentWeek, 1), "MMMM, yyyy")
                    Else
                        'display second half of month
                        dynlblCurrent(I).Text = "2nd half of " & Format(DateSerial(SummaryCutOff.Year, CurrentWeek, 1), "MMMM, yyyy")
                    End If
                    Tips.SetToolTip(dynlblCurrent(I), "Period based on upcoming Sunday" & vbLf _
                        & Format(IncTable.Rows(I)("Start"), "M/d/yyyy") & "  <---->  " _
                        & Format(IncTable.Rows(I)("End"), "M/d/yyyy") & vbLf _
                        & "May not match month exactly," & vbLf & "because 3D budget equalizes months.")
                    dynlblCurrent(I).Cursor = Cursors.Help

                Case "Monthly"
                    'display current month
                    dynlblCurrent(I).Text = Format(DateSerial(SummaryCutOff.Year, CurrentWeek, 1), "MMMM, yyyy")
                    Tips.SetToolTip(dynlblCurrent(I), "Period based on upcoming Sunday" & vbLf _
                        & Format(IncTable.Rows(I)("Start"), "M/d/yyyy") & "  <---->  " _
                        & Format(IncTable.Rows(I)("End"), "M/d/yyyy") & vbLf _
                        & "May not match month exactly," & vbLf & "because 3D budget equalizes months.")
                    dynlblCurrent(I).Cursor = Cursors.Help

                Case "Yearly"
                    ' The year shown is the cutoff's, which is the next calendar year when the
                    ' upcoming Sunday falls after January 1.
                    dynlblCurrent(I).Text = Format(SummaryCutOff, "yyyy")
                    Tips.SetToolTip(dynlblCurrent(I), "Period based on upcoming Sunday" & vbLf _
                        & Format(IncTable.Rows(I)("Start"), "M/d/yyyy") & "  <---->  " _
                        & Format(IncTable.Rows(I)("End"), "M/d/yyyy"))
                    dynlblCurrent(I).Cursor = Cursors.Help

            End Select

            dynlblCurrent(I).TextAlign = ContentAlignment.MiddleCenter
            dynlblCurrent(I).Font = New Font("Arial", 9, FontStyle.Bold)
            dynlblCurrent(I).TabIndex = 90
            pnlMain.Controls.Add(dynlblCurrent(I))
            X = X + CurrWidth

            'for biweekly, add in adjust link
            If IncTable.Rows(I)("Period") = "Biweekly" Then
                dynlblAdjBiWk(I) = New Label
                dynlblAdjBiWk(I).Location = New Point(X, DefRow + ShiftCol * I)
                dynlblAdjBiWk(I).Size = New Size(AdjWidth, Y - CtlShift)
                dynlblAdjBiWk(I).BackColor = Color.NavajoWhite
                dynlblAdjBiWk(I).Cursor = Cursors.Hand
                dynlblAdjBiWk(I).Text = "ADJ"
                dynlblAdjBiWk(I).ForeColor = Color.Blue
                dynlblAdjBiWk(I).TextAlign = ContentAlignment.MiddleCenter
                dynlblAdjBiWk(I).TabIndex = 90
                Tips.SetToolTip(dynlblAdjBiWk(I), "Click to correct the biweekly cycle")
                pnlMain.Controls.Add(dynlblAdjBiWk(I))
                ' AdjBiWeekly maps the click back to this row through dynlblAdjBiWk.
                AddHandler dynlblAdjBiWk(I).Click, AddressOf AdjBiWeekly
            End If
            X = X + AdjWidth

            'add bar
            dynlblBar(I) = New Label
            ' The bar starts at x 0 and spans all header columns. Because it is added after the
            ' row's labels, it sits behind them in z-order and fills the inset gaps.
            dynlblBar(I).Location = New Point(0, DefRow + ShiftCol * I)
            dynlblBar(I).Size = New Size(X, Y - CtlShift)
            dynlblBar(I).BackColor = Color.NavajoWhite
            dynlblBar(I).TabIndex = 90
            pnlMain.Controls.Add(dynlblBar(I))

            'add Early label
            X = EntrySt
            dynlblEarly(I) = New Label
            dynlblEarly(I).Location = New Point(X + DefCol, DefRow + ShiftCol * I + Y * 1)
            dynlblEarly(I).Size = New Size(EntryWd - DefCol * 2, Y - CtlShift)
            dynlblEarly(I).Text = "Enter any income that you have already received for current or future periods"
            dynlblEarly(I).TextAlign = ContentAlignment.MiddleLeft
            dynlblEarly(I).TabIndex = 90
            pnlMain.Controls.Add(dynlblEarly(I))
            X = X + EntryWd

            'add early textbox
            dyntxbEarly(I) = New TextBox
            dyntxbEarly(I).Location = New Point(X + DefCol, DefRow + ShiftCol * I + Y * 1)
            dyntxbEarly(I).Size = New Size(EntryBarWidth - DefCol * 2, Y - CtlShift)
            dyntxbEarly(I).Text = ""
            dyntxbEarly(I).TextAlign = HorizontalAlignment.Right
            ' Early boxes take even tab indexes from 100, and each late box takes the following
            ' odd one, so Tab and the arrow keys step early, late, then the next early box.
            dyntxbEarly(I).TabIndex = ShiftRow
            dyntxbEarly(I).TabStop = True
            pnlMain.Controls.Add(dyntxbEarly(I))
            ' Leave triggers the deferred parse and total, KeyDown handles arrows, Enter and F8,
            ' and GotFocus selects the existing text so that typing replaces it.
            AddHandler dyntxbEarly(I).Leave, AddressOf LeavingField
            AddHandler dyntxbEarly(I).KeyDown, AddressOf KeyOps
            AddHandler dyntxbEarly(I).GotFocus, AddressOf FocusCell

            X = EntrySt
            'add Late label
            dynlblLate(I) = New Label
            dynlblLate(I).Location = New Point(X + DefCol, DefRow + ShiftCol * I + Y * 2)
            dynlblLate(I).Size = New Size(EntryWd - DefCol * 2, Y - CtlShift)
            dynlblLate(I).Text = "Enter any income that has not been received for previous periods"
            dynlblLate(I).TextAlign = ContentAlignment.MiddleLeft
            dynlblLate(I).TabIndex = 90
            pnlMain.Controls.Add(dynlblLate(I))
            X = X + EntryWd

            'add late textbox
            dyntxbLate(I) = New TextBox
            dyntxbLate(I).Location = New Point(X + DefCol, DefRow + ShiftCol * I + Y * 2)
            dyntxbLate(I).Size = New Size(EntryBarWidth - DefCol * 2, Y - CtlShift)
            dyntxbLate(I).Text = ""
            dyntxbLate(I).TextAlign = HorizontalAlignment.Right
            dyntxbLate(I).TabIndex = ShiftRow + 1
            dyntxbLate(I).TabStop = True
            pnlMain.Controls.Add(dyntxbLate(I))
            AddHandler dyntxbLate(I).Leave, AddressOf LeavingField
            AddHandler dyntxbLate(I).KeyDown, AddressOf KeyOps
            AddHandler dyntxbLate(I).GotFocus, AddressOf FocusCell

            ShiftRow += 2
        Next


        'records ScrollWidth to reference when the form is resized
        ScrollWidth = NameWidth + PeriodWidth + AllotWidth + CurrWidth + pnlMain.AutoScrollMargin.Width + 3

        ' Every entry box starts empty, so this shows a zero total. It also runs after an ADJ
        ' rebuild, when earlier entries have gone with the old boxes.
        AdjustTotals()

    End Sub

#End Region

#Region "Totals"

    Private Sub LeavingField(ByVal sender As Object, ByVal e As System.EventArgs)
        ' IncTable must be updated before the total is computed, since the total reads IncTable
        ' and not the textboxes.
        ' The check runs once the focus has moved on, so that the Focus of its message is the last move.
        If Checking Then Exit Sub
        ' Checking is raised before the work is posted, so any Leave that fires while the message
        ' box moves focus, or before the posted call runs, is ignored. It is lowered only after
        ' the total is updated.
        Checking = True
        BeginInvoke(New MethodInvoker(Sub()
                                          GetAdjustments()
                                          AdjustTotals()
                                          Checking = False
                                      End Sub))
    End Sub

    ''' <summary>
    ''' Reparses both boxes of every row, not only the one just left, so IncTable mirrors all
    ''' entries. Each box yields a decimal, or 0 when it is empty, a single space or not numeric.
    ''' </summary>
    Private Sub GetAdjustments()

        Dim I As Integer
        Dim MsgText As String

        For I = 0 To IncTable.Rows.Count - 1
            With IncTable.Rows(I)
                ' The message names the income and is built once per row for use with either box.
                MsgText = "All values must be numeric.  There is a non-numeric value in the " & .Item("Nm") & " row."
                If dyntxbEarly(I).Text <> "" Then
                    ' IsNumeric and CDec both accept currency text, such as the calculator's "c"
                    ' output, under the current culture, so formatted amounts read back as
                    ' numbers.
                    If IsNumeric(dyntxbEarly(I).Text) Then
                        .Item("Early") = CDec(dyntxbEarly(I).Text)
                    Else
                        ' A lone space is treated as an empty entry and cleared without a message.
                        If dyntxbEarly(I).Text = " " Then
                            'if single space switch to ""
                            dyntxbEarly(I).Text = ""
                        Else
                            ' Each bad box shows its own message and takes focus, so with several
                            ' bad entries the focus ends on the last one. CancelAction tells
                            ' cbtSelect_Click not to close, and the bad amount counts as 0 in the
                            ' total.
                            MsgBox(MsgText, MsgBoxStyle.OkOnly, "Non-numeric entry")
                            dyntxbEarly(I).Focus()
                            CancelAction = True
                        End If
                        .Item("Early") = 0
                    End If
                Else
                    .Item("Early") = 0
                End If
                ' Late is parsed by the same rules as Early.
                If dyntxbLate(I).Text <> "" Then
                    If IsNumeric(dyntxbLate(I).Text) Then
                        .Item("Late") = CDec(dyntxbLate(I).Text)
                    Else
                        If dyntxbLate(I).Text = " " Then
                            'if single space switch to ""
                            dyntxbLate(I).Text = ""
                        Else
                            MsgBox(MsgText, MsgBoxStyle.OkOnly, "Non-numeric entry")
                            dyntxbLate(I).Focus()
                            CancelAction = True
                        End If
                        .Item("Late") = 0
                    End If
                Else
                    .Item("Late") = 0
                End If
            End With
        Next

    End Sub

    ''' <summary>
    ''' Net early income is the sum of Early minus the sum of Late over rows with a positive ID.
    ''' Example: Early 200 and 0 with Late 0 and 50 gives 150, shown as currency.
    ''' </summary>
    Private Sub AdjustTotals()
        'adjusts total early income based off dyntxbEarly and dyntxbLate
        'These are all based off IncTable items because it is updated 
        'first in LeavingField

        If IncTable.Rows.Count > 0 Then
            txbTotalEarly.Text = Format(IncTable.Compute("Sum(Early) - Sum(Late)", "ID > 0"), "c")
        Else
            txbTotalEarly.Text = Format(0, "c")
        End If

    End Sub

    Private Sub FocusCell(ByVal sender As Object, ByVal e As System.EventArgs)

        'selects all text in cell when user gets there
        Dim Entry As TextBox = CType(sender, TextBox)
        Entry.SelectAll()

    End Sub

    ''' <summary>
    ''' Moves focus between entry boxes by keyboard and opens the calculator on F8.
    ''' </summary>
    Private Sub KeyOps(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

        Dim ctl As TextBox = CType(sender, TextBox)
        Dim MyCal As Calculator

        Select Case e.KeyCode

            Case Keys.Enter
                ' GetNextControl walks the tab order from this box. If the control reached has a
                ' tab index below 100, it is not an entry box, so focus returns to the box that
                ' had it. Enter and Down both move forward.
                GetNextControl(ctl, True).Focus()
                If ActiveControl.TabIndex < 100 Then ctl.Focus()

            Case Keys.Down
                'next row
                GetNextControl(ctl, True).Focus()
                If ActiveControl.TabIndex < 100 Then ctl.Focus()

            Case Keys.Up
                'go to previous row
                GetNextControl(ctl, False).Focus()
                If ActiveControl.TabIndex < 100 Then ctl.Focus()

            Case Keys.F8        'CALCULATOR
                ' The calculator runs modally. Its accepted value is written as currency text,
                ' which GetAdjustments parses on the next Leave or select, and focus returns to
                ' the box whether or not a value was accepted.
                MyCal = New Calculator
                MyCal.ShowDialog()
                If MyCal.DialogResult = System.Windows.Forms.DialogResult.OK Then
                    ctl.Text = Format(MyCal.AcceptedVal, "c")
                End If
                MyCal.Dispose()
                ctl.Focus()

        End Select

    End Sub

    ''' <summary>
    ''' Shows the ledger for the category held in pblIncomeCatID under the title "Special Income",
    ''' hides the allocation and balance columns and relabels the expense column as Amount.
    ''' </summary>
    Private Sub cbtHistory_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbtHistory.Click

        Dim Summary As New CategoryLedger

        Summary.GetInput("Income", PublicVariables.pblIncomeCatID, "Special Income")

        Summary.BAlloc.Visible = False
        Summary.Balance.Visible = False

        Summary.TrDesc.Width = 280
        Summary.TrExp.HeaderText = "Amount"
        Summary.TrAccount.Width = 140

        Summary.ShowDialog()

    End Sub

#End Region

#Region "Closure and shift"

    ''' <summary>
    ''' Parses directly rather than through LeavingField's posted call, so the total is current even
    ''' if the last box's Leave is still queued. CancelAction is cleared first so that only problems
    ''' found now keep the dialog open.
    ''' </summary>
    Private Sub cbtSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtSelect.Click

        CancelAction = False
        GetAdjustments()
        AdjustTotals()

        If CancelAction Then Exit Sub

        Me.DialogResult() = System.Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Private Sub cbtClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtClose.Click

        ' Closes without reading the entries.
        Me.DialogResult() = System.Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

#Region "Scroll stuff"
    'concept is that AutoScroll is set to true.  The window is in a panel. pnlLeft, and pnlRight have been adjusted to correct the width
    'of the form before autoscrollbar kicks in.  When user scrolls, these panels stay locked and only the x (left) value of the main
    'part of the form shifts the correct amount.

    Private Sub pnlMain_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles pnlMain.Scroll

        'when user scrolls, move the header, instructions and buttons along
        DoHScroll(pnlHeader.Location.X - HdrOrigLoc + pnlMain.HorizontalScroll.Value)

    End Sub

    ''' <summary>
    ''' The test holds when the panel is scrolled and its visible width no longer equals the
    ''' remaining scroll range; the same delta formula as the scroll handler then realigns the
    ''' panels with the current scroll value.
    ''' </summary>
    Private Sub ReconEarlyIncWizard_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged

        'when main panel is resized, if there is a gap between the right of the screen and the control panel area, 
        'move rightpanel untill sides touch
        If pnlMain.HorizontalScroll.Value > 0 And pnlMain.Width <> pnlMain.HorizontalScroll.Maximum - pnlMain.HorizontalScroll.Value Then
            DoHScroll(pnlHeader.Location.X - HdrOrigLoc + pnlMain.HorizontalScroll.Value)
        End If

    End Sub

    ''' <summary>
    ''' xchange is the new scroll value minus how far the panels are already shifted, since
    ''' pnlHeader.X - HdrOrigLoc equals minus the previous scroll. Example: origin 10 and a previous
    ''' scroll of 40 put the header at -30; a new value of 60 gives -30 - 10 + 60 = 20, moving all
    ''' three panels 20 pixels left to -50.
    ''' </summary>
    Private Sub DoHScroll(ByVal xchange As Single)

        pnlHeader.Location = New Point(CInt(pnlHeader.Location.X - xchange), pnlHeader.Location.Y)
        pnlInstructions.Location = New Point(CInt(pnlInstructions.Location.X - xchange), pnlInstructions.Location.Y)
        pnlButtons.Location = New Point(CInt(pnlButtons.Location.X - xchange), pnlButtons.Location.Y)

    End Sub

#End Region

#End Region

#Region "Examples for weeks, etc, locations with use"

    ''' <summary>
    ''' Each example label shows fixed help text for one periodicity; none of them reads or changes
    ''' the wizard's state.
    ''' </summary>
    Private Sub lblExampDy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblExampDy.Click
        MsgBox("Note that the current period for daily income is a Monday to Sunday week, because 3D Budget is based on weekly allocations." & vbLf & vbLf _
               & "Assume you receive a paycheck each day for the previous day." & vbLf & vbLf _
               & "If you reconcile on Tuesday and your paychecks are all on schedule, you should enter your daily paycheck amount (Monday's pay) as early income, because 3D Budget expects all income for this week to be received at end of this week." & vbLf & vbLf _
               & "Likewise, if you reconcile on Friday and your paychecks are all on schedule, you should enter 4 times your paycheck amount as early income, because you have received pay for Monday through Thursday and 3D Budget expects all of this at the end of the current week." & vbLf & vbLf _
               & "If you reconcile on Monday and your paychecks are all on schedule, you should enter nothing because the previous week's pay was on time and none of the current week's pay has been received.  However, if on Monday you still have not received Sunday's pay, you should enter your daily paycheck amount as late income, because it was expected by Monday.", MsgBoxStyle.OkOnly, "Daily Income Example")
    End Sub

    Private Sub lblExampWk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblExampWk.Click
        MsgBox("Assume you receive a paycheck on Friday for weekly income." & vbLf & vbLf _
               & "If you reconcile on Thursday, you should enter nothing, because the pay for the current week is on schedule and has not been received." & vbLf & vbLf _
               & "If you reconcile on Saturday, you should enter your paycheck amount as early income, because 3D Budget is based on a Monday to Sunday week and does not expect it until Monday." & vbLf & vbLf _
               & "If you reconcile the following Monday, and your paycheck is late, you should enter your paycheck amount as late income, because 3D Budget expected it by Monday.", MsgBoxStyle.OkOnly, "Weekly Income Example")
    End Sub

    Private Sub lblExampBwk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblExampBwk.Click
        ' This text refers the user to the ADJ link, which is drawn only on Biweekly rows.
        MsgBox("For biweekly income, pay close attention to the period start and end dates." & _
               "  The biweekly cycle is based on the starting week that you defined.  If you want to adjust the cycle, click the 'ADJ' label to the right of the income listing." & vbLf & vbLf & _
               "Assume you receive a paycheck on Tuesday of the week following each two-week pay period." & vbLf & vbLf & _
               "If you reconcile prior to the end of the biweekly period, you should enter nothing, because the pay for the current period is on schedule and has not been received." & vbLf & vbLf & _
               "If you reconcile on Monday after the end of the biweekly period, and your paycheck has not been received, you should enter your paycheck amount as late income, because 3D Budget is based on Monday to Sunday weeks and expected it by Monday." & vbLf & vbLf & _
               "If you reconcile after Tuesday and your paycheck has been received, you should enter nothing, because all paychecks are on schedule.", MsgBoxStyle.OkOnly, "Biweekly Income Example")
    End Sub

    Private Sub lblExampSMn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblExampSMn.Click
        MsgBox("Assume you receive paychecks on the 15th and 30th of each month for work done in the 1st and 2nd halfs of the month." & vbLf & vbLf _
               & "If you reconcile on the 14th and the current period displays the 1st half of the month, you should enter nothing, because the pay for the 1st half is on schedule and has not been received.  However, if the current period displays the 2nd half of the month, you should enter you paycheck amount as late income, because 3D Budget is based on weekly allocations and has oriented itself on the end of the current week (Sunday), which is in the next month.  It expects that the paycheck was already recieved." & vbLf & vbLf _
               & "If you reconcile on the 16th and the current period displays the 1st half of the month, you should enter your paycheck amount as early income, because 3D Budget's calendar is still in the 1st half of the month.  3D Budget's months do not match the calendar months exactly because it normalizes all months to be equal.", MsgBoxStyle.OkOnly, "Semi-monthly Income Example")
    End Sub

    Private Sub lblExampMn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblExampMn.Click
        MsgBox("Assume you receive a paycheck on the 2nd day of each month for work done during the the previous month." & vbLf & vbLf _
               & "If you reconcile prior to the end of the month and the current period displays the current month, you should enter nothing, because the pay for the current month is on schedule and has not been received." & vbLf & vbLf _
               & "If you reconcile prior to the end of the month and the current period displays the next month, you should enter your paycheck amount as late income, because 3D Budget is based on weekly allocations and has oriented itself on the end of the current week (Sunday), which is in the next month.  It expects that the paycheck was already recieved." & vbLf & vbLf _
               & "If you reconcile after the end of the month and the paycheck has not been received, you should also enter your paycheck amount as late income, because 3D Budget expected it by the end of the month.", MsgBoxStyle.OkOnly, "Monthly Income Example")
    End Sub

    Private Sub lblExampYr_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblExampYr.Click
        MsgBox("Pay close attention to the year that is listed as the current period.  This may differ from the current year because 3D Budget is based on weekly allocations and has oriented itself on the end of the current week (Sunday), which may be in the next year." & vbLf & vbLf _
               & "If you have received any income for work done in the current period year, you should enter the total received income as early income, because 3D budget expects it to be received at the end of the year." & vbLf & vbLf _
               & "If there is any unreceived income for the year prior to the current period year, you should enter it as late income, because 3D Budget expected it to have already been received." & vbLf & vbLf _
               & "Otherwise, everything is on schedule and you should enter nothing.", MsgBoxStyle.OkOnly, "Yearly Income Example")
    End Sub

#End Region

#Region "Dynamic labels and textboxes for account ledger and cycles"

    ''' <summary>
    ''' Finds the row of the clicked name label by reference and opens that category's ledger with a
    ''' note about manual allocations. The grid moves down and shrinks by 50 pixels to make room for
    ''' the note.
    ''' </summary>
    Private Sub IncLedger(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim SummaryForIncome As CategoryLedger
        Dim I As Integer
        Dim Temp As System.Windows.Forms.Label
        Temp = CType(sender, System.Windows.Forms.Label)

        'need to pass income to catsummary
        Dim Summary_ID As Integer = 0
        Dim SummaryName As String
        For I = 0 To IncTable.Rows.Count - 1
            If dynlblIncome(I) Is Temp Then
                ' The ID column is stored as Single and is narrowed to Integer here.
                Summary_ID = IncTable.Rows(I)("ID")
                SummaryName = IncTable.Rows(I)("Nm")
            End If
        Next

        ' A sender that matches no slot, or an ID of 0, leaves Summary_ID at 0, so nothing opens
        ' and SummaryName is never used unset.
        If Summary_ID = 0 Then
            Exit Sub
        End If

        SummaryForIncome = New CategoryLedger
        SummaryForIncome.GetInput(SummaryName, Summary_ID, "Income Transactions")
        SummaryForIncome.lblExtraInfo.Text = "There should be no transactions in this ledger for automatically allocated income sources.  The only exceptions to this rule would be special unpredicted income, like bonuses, or income received during time periods when the income source was not set up for automatic allocation."
        SummaryForIncome.lblExtraInfo.Visible = True
        SummaryForIncome.dgvLedger.Top = SummaryForIncome.dgvLedger.Top + 50
        SummaryForIncome.dgvLedger.Height = SummaryForIncome.dgvLedger.Height - 50

        SummaryForIncome.ShowDialog()
        SummaryForIncome.Dispose()

    End Sub

    Private Sub AdjBiWeekly(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim CatCycWiz As CategChange
        Dim I As Integer
        Dim Temp As System.Windows.Forms.Label
        Temp = CType(sender, System.Windows.Forms.Label)

        'This procedure is activated when the adjust label next to biweekly budgeted incomes is clicked on
        Dim CategID As Integer = 0

        'first find which one was clicked on and set CategID to that
        For I = 0 To IncTable.Rows.Count - 1
            If dynlblAdjBiWk(I) Is Temp Then
                CategID = IncTable.Rows(I)("ID")

            End If
        Next

        If CategID = 0 Then
            Exit Sub
        End If

        CatCycWiz = New CategChange
        ' Opens CategChange on this category's cycle setting.
        CatCycWiz.GetInput(CategID, "Cycle")

        CatCycWiz.ShowDialog()
        If CatCycWiz.DialogResult = System.Windows.Forms.DialogResult.OK Then
            ' On OK the panel is cleared and RefreshWiz rebuilds everything from the database, so
            ' the new cycle start moves the period. The boxes are recreated empty, and earlier
            ' entries are not carried over.
            RemoveDynamicControls()
            RefreshWiz()
        End If

    End Sub

    ''' <summary>
    ''' Explains what the name labels' ledger is for; the header tooltip set in Load points the user
    ''' here.
    ''' </summary>
    Private Sub lblHdrIncome_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblHdrIncome.Click
        MsgBox("Clicking on an income name will display a list of all transactions that have been manually allocated to that income." & vbLf & vbLf _
               & "If you have entered your income correctly, there should be no entries in this list for automatically allocated income.  " _
               & "If there are entries for time periods when automatic allocation was set up, then you should change these transactions to remove " _
               & "the manual allocation, because the manual allocation will be double-counted with the automatic allocation." & vbLf & vbLf _
               & "The only exception to this would be special extra income that you received that is not part of your automatic allocation assumptions, " _
               & "such as an annual bonus, consignment bonus, or other special extra pay.", MsgBoxStyle.Information Or MsgBoxStyle.OkOnly, "Manual allocations")
    End Sub

#End Region

End Class
