Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices

Partial Public Class BudgetManager
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds every data-driven control and total on the form in one pass: expense data, expense
    ''' layout, expense totals, income data, income layout, income totals, unbudgeted income and
    ''' differences, then scroll bars and focus. It opens pblConnectionObject three times and closes
    ''' it before each reopen, so the connection must be closed when this method is called. New
    ''' controls are created and added to the panels on each call.
    ''' </summary>
    Private Sub Refresh_BudgetManager()

        ' Loop index for both category loops; after each loop it equals the row count and picks
        ' the totals slot in the label arrays.
        Dim I As Integer
        ' Row pitch in pixels, set to 23 below; each control is 3 pixels shorter than the pitch.
        Dim N As Integer
        Dim NumExpCats As Integer
        Dim NumIncCats As Integer
        ' Expense allotments expressed per month, built from the six per-period sums below.
        Dim MonthlyFrequency As Decimal
        ' These six accumulators sum raw allotments per periodicity, first for expenses and then,
        ' after a reset, for income.
        Dim DailyFrequency As Decimal
        Dim WeeklyFrequency As Decimal
        Dim ExpenseTotal As Decimal
        ' Sum of the Weekly column over expense rows; InPerWeekly is the same for income.
        Dim ExPerWeekly As Decimal
        Dim InPerWeekly As Decimal
        Dim CatName As String
        Dim BiweeklyFrequency As Decimal
        Dim HalfmonthlyFrequency As Decimal
        Dim MonthFrequency As Decimal
        Dim YearlyFrequency As Decimal
        ' Visible viewport sizes used to decide whether each scroll bar is needed and how far a
        ' page moves.
        Dim pnlBudgetedHeight As Single
        Dim pnlIncBudgetedHeight As Single
        Dim pnlBudgetedWidth As Single
        Dim InPerMonthly As Decimal
        Dim ExRow As DataRow
        ' Holds the full category name as a tooltip prefix when the radio-button caption has to be
        ' cut.
        Dim TipAddendum As String
        Dim NoteString As String

        ' Paired with ResumeLayout near the end so that adding hundreds of controls does not
        ' trigger a layout pass for each one.
        Me.SuspendLayout()

        ' A fresh DataSet on each refresh; it receives the ExpTB and IncTB tables built below.
        CatDataSet = New DataSet("CatDS")
        IsPreferred = False

        ' Average weeks per year, 365.25 / 7, the same year length used by the daily term of the
        ' monthly formulas.
        Dim WeeksPerYear As Single = 52.17857F
        Dim TodayDate As Date = Today
        ' Weekday with Monday as first day gives 1 for Monday through 7 for Sunday, so adding 7
        ' minus that number lands on the coming Sunday (Wednesday: 7 − 3 = 4 days ahead); on a
        ' Sunday it adds 0 and stays on today.
        Dim WeekAhead As Date = TodayDate.AddDays(7 - Weekday(Today, FirstDayOfWeek.Monday))
        ' The period runs from the Monday six days before WeekAhead through WeekAhead; the tooltip
        ' repeats the same text in case the label is too narrow.
        lblCurPeriod.Text = "Current Budget Period:   " & Format(WeekAhead.AddDays(-6), "dddd M/d/yy") & " " & Chr(151) & " " & Format(WeekAhead, "dddd M/d/yy")
        Tips.SetToolTip(lblCurPeriod, "Current Budget Period:   " & Format(WeekAhead.AddDays(-6), "dddd M/d/yy") & " " & Chr(151) & " " & Format(WeekAhead, "dddd M/d/yy"))

        ' Accumulators must start at zero because the Select Case below only adds to them.
        DailyFrequency = 0
        WeeklyFrequency = 0
        BiweeklyFrequency = 0
        HalfmonthlyFrequency = 0
        MonthFrequency = 0
        YearlyFrequency = 0

        Dim ExDT As New DataTable("ExpTB")

        ' create table column objects
        ' scalar identifiers - later to be used as rows in dynmaic tables
        ExDT.Columns.Add("ID", Type.GetType("System.Single"))
        ' Display name: the stored name plus " **" for preferred or " (archived)" for archived
        ' categories.
        ExDT.Columns.Add("Nm")
        ' fields to be dynamically displayed - editable by user
        ExDT.Columns.Add("ExpAdj", Type.GetType("System.Decimal"))
        ' ExpAdj and AvlAdj hold user adjustments and start at zero; CurAvl is filled after the
        ' reader loop.
        ExDT.Columns.Add("AvlAdj", Type.GetType("System.Decimal"))
        ' dynamically calculated and/or non-editable fields
        ExDT.Columns.Add("CurAvl", Type.GetType("System.Decimal"))
        ' Per-period allotment as stored, forced to 0 for archived categories so they add nothing
        ' to any total.
        ExDT.Columns.Add("Allot", Type.GetType("System.Decimal"))
        ExDT.Columns.Add("Period")
        ExDT.Columns.Add("Pref", Type.GetType("System.Boolean"))
        ExDT.Columns.Add("Dscr")
        ExDT.Columns.Add("Note")
        ' The allotment converted to a per-week amount, summed later by Compute for the weekly
        ' totals.
        ExDT.Columns.Add("Weekly", Type.GetType("System.Decimal"))
        ExDT.Columns.Add("Arch", Type.GetType("System.Boolean"))

        ' get column values - one row at a time - from the expense categories table
        Dim ExpenseCmd As New OleDbCommand("SELECT CatInc_ID, Name, Per_Allotment, Periodicity, IsPreferred, IsArchived, Description, Notes FROM Categories WHERE Type = 'Expense' ORDER BY List_Position", pblConnectionObject)
        ' add one row to the data table for each row read
        pblConnectionObject.Open()
        ' Rows arrive in List_Position order, which becomes the on-screen row order; the
        ' connection stays open past this reader until the balance loop finishes.
        Dim Expense_Cat_DR As OleDbDataReader = ExpenseCmd.ExecuteReader()
        While Expense_Cat_DR.Read()
            ExRow = ExDT.NewRow()
            ' Column 0 is the category ID; the ID column is typed Single, and the totals filter on
            ' ID > 0.
            ExRow("ID") = Expense_Cat_DR.GetValue(0)  ' CatID - actually considered as scalar, but this IS the class of the value
            ' Adjustment fields start at zero for every row on a refresh.
            ExRow("ExpAdj") = 0
            ExRow("AvlAdj") = 0
            ExRow("Period") = Expense_Cat_DR.GetString(3)
            ExRow("Pref") = Expense_Cat_DR.GetBoolean(4)
            ExRow("Arch") = Expense_Cat_DR.GetBoolean(5)
            ExRow("Dscr") = Expense_Cat_DR.GetString(6)
            ExRow("Note") = Expense_Cat_DR.GetString(7)

            ' add a mark to the end of the name if it represents a preferred category
            ' mark preferred categories
            If ExRow("Pref") = True Then
                CatName = " **"
            Else
                CatName = ""
            End If
            ' mark/clean-up archived categories
            If ExRow("Arch") = True Then
                ExRow("Allot") = 0
                CatName = " (archived)"
            Else
                ' Non-archived rows take the stored per-period allotment from column 2.
                ExRow("Allot") = Expense_Cat_DR.GetValue(2)
            End If
            ' now do the naming/labelling of named objects
            ExRow("Nm") = Expense_Cat_DR.GetString(1) & CatName

            ' Calculate Weekly Expenses
            Select Case CStr(ExRow("Period"))
                Case "Daily"
                    DailyFrequency = DailyFrequency + ExRow("Allot")
                    ExRow("Weekly") = ExRow("Allot") * 7
                Case "Weekly"
                    WeeklyFrequency = WeeklyFrequency + ExRow("Allot")
                    ExRow("Weekly") = ExRow("Allot")
                Case "Biweekly"
                    BiweeklyFrequency = BiweeklyFrequency + ExRow("Allot")
                    ' Biweekly covers two weeks, so half goes to each week: 200 gives 100.
                    ExRow("Weekly") = ExRow("Allot") / 2
                Case "Semi-monthly"
                    HalfmonthlyFrequency = HalfmonthlyFrequency + ExRow("Allot")
                    ' Twice a month means 24 payments a year spread over 52.17857 weeks: 100 gives
                    ' 2400 / 52.17857 ≈ 46.00.
                    ExRow("Weekly") = (ExRow("Allot") * 24) / WeeksPerYear
                Case "Monthly"
                    MonthFrequency = MonthFrequency + ExRow("Allot")
                    ' Twelve payments a year: 100 gives 1200 / 52.17857 ≈ 23.00 per week.
                    ExRow("Weekly") = (ExRow("Allot") * 12) / WeeksPerYear
                Case "Yearly"
                    YearlyFrequency = YearlyFrequency + ExRow("Allot")
                    ' One payment a year spread over the average year: 520 gives about 9.97 per
                    ' week.
                    ExRow("Weekly") = ExRow("Allot") / WeeksPerYear
                Case Else
                    ' Any other periodicity text shows a message naming the category, adds nothing
                    ' to the accumulators and leaves Weekly empty; the row is still added below.
                    MsgBox("Invalid periodicity descriptor for " & ExRow("Nm"))
            End Select

            ' place row in table
            ExDT.Rows.Add(ExRow)
        End While
        ' Only the reader is closed here; the connection is closed after the balance loop.
        Expense_Cat_DR.Close()
        ' Row count sizes the control arrays and bounds the layout loop.
        NumExpCats = ExDT.Rows.Count()

        ' fill in the current available balance values
        For I = 0 To NumExpCats - 1
            ExRow = ExDT.Rows(I)
            ' CurAvl gets whatever CategoryBal returns for the row's ID; this runs after the
            ' reader is closed and before the connection is closed.
            ExRow("CurAvl") = CategoryBal(ExRow("ID"))
        Next

        pblConnectionObject.Close()

        ' The table is placed in CatDataSet before any controls are built from it.
        CatDataSet.Tables.Add(ExDT)

        '''''''''''''''''''''''''''''''''''''''''''''''''''''
        ' fill in and format an expense table dynamically

        ' resize arrays to accomodate dynamic table
        ReDim dynrbtExCat(NumExpCats - 1)
        ' Per-row arrays get upper bound NumExpCats − 1 (one element per row); with no categories
        ' the bound is −1, an empty array.
        ReDim dyntxbExpAdj(NumExpCats - 1)
        ReDim dyntxbAvlAdj(NumExpCats - 1)
        ' These four label arrays get one extra slot, index NumExpCats, for the totals-row labels
        ' created after the loop.
        ReDim dynlblCurAvl(NumExpCats)
        ReDim dynlblExPerAlt(NumExpCats)
        ReDim dynlblExPer(NumExpCats)
        ReDim dynlblExWkly(NumExpCats)
        ' Note labels exist only per row; the totals row has no note column.
        ReDim dynlblExNote(NumExpCats - 1)

        ' set some values to start with
        Dim ColXcoord As Integer
        Dim RowYcoord = 7
        ' Each control is inset by Spacing on both sides, so its width is the column width minus
        ' 14 (ExpAdj 98 gives a 84-pixel box).
        Dim Spacing = 7
        Dim VSpacing = 3
        N = 23   ' row spacing

        ' setup widths according to scalable category panel length (and proportional stuff from previous panels)
        Dim RbW = 180
        ' Column widths in pixels; after each column is placed ColXcoord advances by its width,
        ' which keeps the data, header and totals panels aligned.
        Dim ExpAdjW = 98
        Dim AllAdjW = 98
        Dim CurAvlW = 108
        Dim ExpPerW = 108
        Dim AllotW = 108
        Dim WklyW = 108
        Dim NoteW = 300
        ' Tab order for editable boxes starts at 100 and grows by 2 per row; non-editable controls
        ' all get 90.
        Dim TabStart = 100

        ' Expense Categories Table and First Summary Total Row
        For I = 0 To NumExpCats - 1

            ' category names panel
            ColXcoord = 0
            ' Names live in pnlExpCat, separate from pnlExpCatData, so each row's radio button and
            ' data controls share only the y coordinate.
            dynrbtExCat(I) = New System.Windows.Forms.RadioButton
            ' Every name column starts at x = 0 inside its own panel.
            dynrbtExCat(I).Location = New System.Drawing.Point(ColXcoord + Spacing, RowYcoord + (N * I))
            dynrbtExCat(I).Size = New System.Drawing.Size(RbW - (Spacing * 2), N - VSpacing)
            CatName = ExDT.Rows(I).Item("Nm")
            TipAddendum = ""
            ' Captions keep at most 20 characters; the full name then leads the tooltip, followed
            ' by a line break when there is a description to show after it.
            If CatName.Length > 20 Then
                TipAddendum = CatName
                If ExDT.Rows(I).Item("Dscr") <> "" Then TipAddendum = TipAddendum & Chr(10)
                CatName = CatName.Substring(0, 20)
            End If
            dynrbtExCat(I).Text = "   " & CatName
            dynrbtExCat(I).TextAlign = System.Drawing.ContentAlignment.MiddleLeft
            ' Radio buttons and labels share TabIndex 90 so the adjustment boxes come first in tab
            ' order.
            dynrbtExCat(I).TabIndex = 90
            If ExDT.Rows(I).Item("Pref") = True Then
                ' Preferred categories get the extra note in the tooltip as well as the " **"
                ' caption mark.
                Tips.SetToolTip(Me.dynrbtExCat(I), TipAddendum & ExDT.Rows(I).Item("Dscr") & " (preferred category)")
            Else
                Tips.SetToolTip(Me.dynrbtExCat(I), TipAddendum & ExDT.Rows(I).Item("Dscr"))
            End If
            Me.pnlExpCat.Controls.Add(dynrbtExCat(I))
            ' Expense and income radio buttons sit in different panels, and WinForms groups radio
            ' buttons per container, so selection between the two groups is handled by
            ' ClearIncomeButtons here and ClearExpenseButtons on the income side.
            AddHandler dynrbtExCat(I).Click, AddressOf ClearIncomeButtons

            ' expense adjustments panel
            ColXcoord = 0
            ' Data columns restart at x = 0 in pnlExpCatData; when the expense-adjustment column
            ' is hidden, ColXcoord instead skips the width of cbtShowExpAdj plus ShiftPad so the
            ' next column starts past that toggle button.
            If ShowExpAdj = True Then
                dyntxbExpAdj(I) = New System.Windows.Forms.TextBox
                dyntxbExpAdj(I).Location = New System.Drawing.Point(ColXcoord + Spacing, RowYcoord + (N * I))
                dyntxbExpAdj(I).Size = New System.Drawing.Size(ExpAdjW - (Spacing * 2), N - VSpacing)
                dyntxbExpAdj(I).Text = ""
                dyntxbExpAdj(I).TextAlign = HorizontalAlignment.Right
                dyntxbExpAdj(I).BackColor = Color.NavajoWhite
                ' The expense box of each row gets the even tab index, the available box the next
                ' odd one, so Tab moves across a row and then down.
                dyntxbExpAdj(I).TabIndex = TabStart

                ' Archived categories keep their box for alignment but it is disabled and greyed.
                If ExDT.Rows(I).Item("Arch") = True Then
                    dyntxbExpAdj(I).Enabled = False
                    dyntxbExpAdj(I).BackColor = Color.Gainsboro
                End If

                Me.pnlExpCatData.Controls.Add(dyntxbExpAdj(I))

                ' link to super-duper adjustment code
                AddHandler dyntxbExpAdj(I).Leave, AddressOf LeavingField
                ' The same Leave, KeyDown, Enter and GotFocus handlers are attached to every
                ' adjustment box, expense and income alike.
                AddHandler dyntxbExpAdj(I).KeyDown, AddressOf KeyOps
                AddHandler dyntxbExpAdj(I).Enter, AddressOf ScrollToControl
                AddHandler dyntxbExpAdj(I).GotFocus, AddressOf FocusCell

                ' Advances past this column only when the box was actually created.
                ColXcoord = ColXcoord + ExpAdjW
            Else
                ' adjust for width of now-missing panel
                ColXcoord = ColXcoord + cbtShowExpAdj.Width + ShiftPad
            End If

            ' available adjustments panel
            If ShowAllAdj = True Then

                ' When this column is hidden, space for cbtShowAllAdj is reserved only if the
                ' expense column is shown; with both hidden only the cbtShowExpAdj width is
                ' reserved.
                dyntxbAvlAdj(I) = New System.Windows.Forms.TextBox
                dyntxbAvlAdj(I).Location = New System.Drawing.Point(ColXcoord + Spacing, RowYcoord + (N * I))
                dyntxbAvlAdj(I).Size = New System.Drawing.Size(AllAdjW - (Spacing * 2), N - VSpacing)
                dyntxbAvlAdj(I).Text = ""
                dyntxbAvlAdj(I).TextAlign = HorizontalAlignment.Right
                ' Odd tab index, one after this row's expense box.
                dyntxbAvlAdj(I).TabIndex = TabStart + 1

                If ExDT.Rows(I).Item("Arch") = True Then
                    dyntxbAvlAdj(I).Enabled = False
                    dyntxbAvlAdj(I).BackColor = Color.Gainsboro
                End If

                Me.pnlExpCatData.Controls.Add(dyntxbAvlAdj(I))

                ' link to super-duper adjustment code
                AddHandler dyntxbAvlAdj(I).Leave, AddressOf LeavingField
                AddHandler dyntxbAvlAdj(I).KeyDown, AddressOf KeyOps
                AddHandler dyntxbAvlAdj(I).Enter, AddressOf ScrollToControl
                AddHandler dyntxbAvlAdj(I).GotFocus, AddressOf FocusCell

                ' With both columns shown the next column starts at 98 + 98 = 196.
                ColXcoord = ColXcoord + AllAdjW
            ElseIf ShowExpAdj = True Then

                ' adjust for width of now-missing panel
                ColXcoord = ColXcoord + cbtShowAllAdj.Width + ShiftPad

            End If

            ' current balance panel
            dynlblCurAvl(I) = New System.Windows.Forms.Label
            ' Current balance column; its x depends on which adjustment columns are shown.
            dynlblCurAvl(I).Location = New System.Drawing.Point(ColXcoord + Spacing, RowYcoord + (N * I))
            dynlblCurAvl(I).Size = New System.Drawing.Size(CurAvlW - (Spacing * 2), N - VSpacing)
            dynlblCurAvl(I).Text = Format(ExDT.Rows(I).Item("CurAvl"), "n")
            ' Red only when the balance would display as −0.01 or lower; −0.004 stays in the
            ' default colour.
            If ExDT.Rows(I).Item("CurAvl") <= -(0.005) Then dynlblCurAvl(I).ForeColor = Color.Red
            dynlblCurAvl(I).BackColor = Color.PaleTurquoise
            dynlblCurAvl(I).TextAlign = System.Drawing.ContentAlignment.MiddleRight
            dynlblCurAvl(I).TabIndex = 90
            Me.pnlExpCatData.Controls.Add(dynlblCurAvl(I))
            ' Double-clicking a balance, allotment, period or note label runs its own handler; the
            ' weekly label below gets none.
            AddHandler dynlblCurAvl(I).DoubleClick, AddressOf ExpCat_DoubleClick
            ColXcoord = ColXcoord + CurAvlW

            ' expense allotments panel - alteranate periodicity
            dynlblExPerAlt(I) = New System.Windows.Forms.Label
            ' Shows the per-period allotment in "n" format (grouped, two decimals), 0 for archived
            ' categories.
            dynlblExPerAlt(I).Location = New System.Drawing.Point(ColXcoord + Spacing, RowYcoord + (N * I))
            dynlblExPerAlt(I).Size = New System.Drawing.Size(AllotW - (Spacing * 2), N - VSpacing)
            dynlblExPerAlt(I).Text = Format(ExDT.Rows(I).Item("Allot"), "n")
            dynlblExPerAlt(I).TextAlign = System.Drawing.ContentAlignment.MiddleRight
            dynlblExPerAlt(I).TabIndex = 90
            Me.pnlExpCatData.Controls.Add(dynlblExPerAlt(I))
            AddHandler dynlblExPerAlt(I).DoubleClick, AddressOf CatAllotment_DoubleClick
            ColXcoord = ColXcoord + AllotW

            ' expense allotments panel - periodicity
            dynlblExPer(I) = New System.Windows.Forms.Label
            ' Displays the periodicity text exactly as stored.
            dynlblExPer(I).Location = New System.Drawing.Point(ColXcoord + Spacing, RowYcoord + (N * I))
            dynlblExPer(I).Size = New System.Drawing.Size(ExpPerW - (Spacing * 2), N - VSpacing)
            dynlblExPer(I).Text = ExDT.Rows(I).Item("Period")
            dynlblExPer(I).TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            dynlblExPer(I).TabIndex = 90
            Me.pnlExpCatData.Controls.Add(dynlblExPer(I))
            AddHandler dynlblExPer(I).DoubleClick, AddressOf CatPeriod_DoubleClick
            ColXcoord = ColXcoord + ExpPerW

            ' weekly allotments panel
            dynlblExWkly(I) = New System.Windows.Forms.Label
            ' Weekly equivalent computed in the read loop; empty when the periodicity was not
            ' recognised.
            dynlblExWkly(I).Location = New System.Drawing.Point(ColXcoord + Spacing, RowYcoord + (N * I))
            dynlblExWkly(I).Size = New System.Drawing.Size(WklyW - (Spacing * 2), N - VSpacing)
            dynlblExWkly(I).Text = Format(ExDT.Rows(I).Item("Weekly"), "n")
            dynlblExWkly(I).TextAlign = System.Drawing.ContentAlignment.MiddleRight
            dynlblExWkly(I).TabIndex = 90
            Me.pnlExpCatData.Controls.Add(dynlblExWkly(I))
            ColXcoord = ColXcoord + WklyW

            ' category description panel
            dynlblExNote(I) = New System.Windows.Forms.Label
            ' Note column is last; ColXcoord is not advanced past it, which the panel width
            ' calculation relies on.
            dynlblExNote(I).Location = New System.Drawing.Point(ColXcoord + Spacing, RowYcoord + (N * I))
            dynlblExNote(I).Size = New System.Drawing.Size(NoteW - (Spacing * 2), N - VSpacing)
            NoteString = ExDT.Rows(I).Item("Note")
            ' Notes over 43 characters are cut to 43 plus "..." and the full text goes in the
            ' tooltip; shorter notes get no tooltip.
            If NoteString.Length > 43 Then
                NoteString = NoteString.Substring(0, 43) & "..."
                Tips.SetToolTip(Me.dynlblExNote(I), ExDT.Rows(I).Item("Note"))
            End If
            dynlblExNote(I).Text = NoteString
            dynlblExNote(I).TextAlign = System.Drawing.ContentAlignment.MiddleLeft
            dynlblExNote(I).TabIndex = 90
            Me.pnlExpCatData.Controls.Add(dynlblExNote(I))
            AddHandler dynlblExNote(I).DoubleClick, AddressOf CatNote_DoubleClick

            ' Row 0 uses 100/101, row 1 102/103, and so on.
            TabStart = TabStart + 2

        Next

        ' adjust panels to dynamic table size
        Me.pnlExpCat.Height = RowYcoord + ((N * I) + VSpacing)
        ' The height set just above is 7 + 23 × rows + 3 (10 rows gives 240, none gives 10); the
        ' data panel copies it so names and data scroll together, and the scroll maximum is the
        ' full content height.
        Me.pnlExpCatData.Height = Me.pnlExpCat.Height
        Me.VScrollExp.Maximum = Me.pnlExpCat.Height

        'Adjust Horizontal Scroll according to total category width
        Me.pnlExpCatData.Width = ColXcoord + NoteW
        ' ColXcoord still holds the note column's start from the last row, so adding NoteW gives
        ' the full width (both adjustment columns shown: 628 + 300 = 928); with no rows it stays 0
        ' and the width is 300.
        Me.pnlExpCatHeader.Width = Me.pnlExpCatData.Width
        Me.pnlExpCatTotals.Width = Me.pnlExpCatData.Width
        ' Every expense, income and totals panel gets the same width so their columns line up
        ' under the shared headers.
        Me.pnlIncCatData.Width = Me.pnlExpCatData.Width
        Me.pnlIncCatHeader.Width = Me.pnlExpCatData.Width
        Me.pnlIncCatTotals.Width = Me.pnlExpCatData.Width
        Me.pnlTotals.Width = Me.pnlExpCatData.Width
        ' Both horizontal bars share this maximum and, below, their page sizes, since all the
        ' panels have one width.
        Me.HScrollExp.Maximum = Me.pnlExpCatData.Width
        Me.HScrollInc.Maximum = Me.pnlExpCatData.Width

        'Calculate Monthly Frequency
        MonthlyFrequency = (YearlyFrequency + MonthFrequency * 12 + HalfmonthlyFrequency * 24 + BiweeklyFrequency * WeeksPerYear / 2 + WeeklyFrequency * WeeksPerYear + DailyFrequency * 365.25) / 12

        ' MonthlyFrequency, set just above, annualises each sum and divides by 12, e.g. monthly
        ' 100 plus weekly 10 gives (1200 + 521.79) / 12 ≈ 143.48. Compute runs only when rows
        ' exist; otherwise both totals are set to zero.
        If ExDT.Rows.Count > 0 Then
            ' Only rows whose ID is above 0 are summed.
            ExPerWeekly = ExDT.Compute("Sum(Weekly)", "ID > 0")
            ' Sum of current balances across expense categories, shown in the totals row.
            ExpenseTotal = ExDT.Compute("Sum(CurAvl)", "ID > 0")
        Else
            ExPerWeekly = 0
            ExpenseTotal = 0
        End If

        ' RBW = category label width
        ColXcoord = 0

        ' RBW = category label width
        dynlblTotal(0) = New System.Windows.Forms.Label
        dynlblTotal(0).Location = New System.Drawing.Point(ColXcoord + Spacing, VSpacing / 2)
        dynlblTotal(0).Size = New System.Drawing.Size(RbW - (Spacing * 2), N - VSpacing)
        dynlblTotal(0).Text = "       Total"
        dynlblTotal(0).TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        ' Totals labels are bold to set them apart from category rows.
        dynlblTotal(0).Font = New System.Drawing.Font("Arial", 9.0F, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        dynlblTotal(0).TabIndex = 90
        ' The "Total" caption goes in pnlExpCatTot, the names-side panel; the values go in
        ' pnlExpCatTotals.
        Me.pnlExpCatTot.Controls.Add(dynlblTotal(0))

        ' ExpAdj width = adjustments panel width
        ColXcoord = 0
        ' Totals columns follow the same x rules as the rows so each total sits under its column.
        If ShowExpAdj = True Then

            dynlblTotExpAdj(0) = New System.Windows.Forms.Label
            dynlblTotExpAdj(0).Location = New System.Drawing.Point(ColXcoord + Spacing, VSpacing / 2)
            dynlblTotExpAdj(0).Size = New System.Drawing.Size(ExpAdjW - (Spacing * 2), N - VSpacing)
            ' Adjustment totals start at zero in currency format.
            dynlblTotExpAdj(0).Text = Format(0, "c")
            dynlblTotExpAdj(0).TextAlign = System.Drawing.ContentAlignment.MiddleRight
            dynlblTotExpAdj(0).Font = New System.Drawing.Font("Arial", 9.0F, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            dynlblTotExpAdj(0).TabIndex = 90
            Me.pnlExpCatTotals.Controls.Add(dynlblTotExpAdj(0))
            ColXcoord = ColXcoord + ExpAdjW

        Else

            ' adjust for width of now-missing panel
            ColXcoord = ColXcoord + cbtShowExpAdj.Width + ShiftPad

        End If

        If ShowAllAdj = True Then

            dynlblTotAvlAdj(0) = New System.Windows.Forms.Label
            dynlblTotAvlAdj(0).Location = New System.Drawing.Point(ColXcoord + Spacing, VSpacing / 2)
            dynlblTotAvlAdj(0).Size = New System.Drawing.Size(AllAdjW - (Spacing * 2), N - VSpacing)
            dynlblTotAvlAdj(0).Text = Format(0, "c")
            dynlblTotAvlAdj(0).TextAlign = System.Drawing.ContentAlignment.MiddleRight
            dynlblTotAvlAdj(0).Font = New System.Drawing.Font("Arial", 9.0F, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            dynlblTotAvlAdj(0).TabIndex = 90
            Me.pnlExpCatTotals.Controls.Add(dynlblTotAvlAdj(0))
            ColXcoord = ColXcoord + AllAdjW

        ElseIf ShowExpAdj = True Then

            ' adjust for width of now-missing panel
            ColXcoord = ColXcoord + cbtShowAllAdj.Width + ShiftPad

        End If

        ' CurAll width = current allotment balance panel
        dynlblCurAvl(I) = New System.Windows.Forms.Label
        dynlblCurAvl(I).Location = New System.Drawing.Point(ColXcoord + Spacing, VSpacing / 2)
        dynlblCurAvl(I).Size = New System.Drawing.Size(CurAvlW - (Spacing * 2), N - VSpacing)
        ' Totals use "c" (currency) format while rows use "n".
        dynlblCurAvl(I).Text = Format(ExpenseTotal, "c")
        If ExpenseTotal <= -(0.005) Then dynlblCurAvl(I).ForeColor = Color.Red
        dynlblCurAvl(I).BackColor = Color.PaleTurquoise
        dynlblCurAvl(I).TextAlign = System.Drawing.ContentAlignment.MiddleRight
        dynlblCurAvl(I).Font = New System.Drawing.Font("Arial", 9.0F, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        dynlblCurAvl(I).TabIndex = 90
        Me.pnlExpCatTotals.Controls.Add(dynlblCurAvl(I))
        ColXcoord = ColXcoord + CurAvlW

        ' expense allotments panel - monhly
        dynlblExPerAlt(I) = New System.Windows.Forms.Label
        dynlblExPerAlt(I).Location = New System.Drawing.Point(ColXcoord + Spacing, VSpacing / 2)
        dynlblExPerAlt(I).Size = New System.Drawing.Size(AllotW - (Spacing * 2), N - VSpacing)
        ' Monthly-equivalent sum of all expense allotments, computed above.
        dynlblExPerAlt(I).Text = Format(MonthlyFrequency, "c")
        If MonthlyFrequency <= -(0.005) Then dynlblExPerAlt(I).ForeColor = Color.Red
        dynlblExPerAlt(I).TextAlign = System.Drawing.ContentAlignment.MiddleRight
        dynlblExPerAlt(I).Font = New System.Drawing.Font("Arial", 9.0F, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        dynlblExPerAlt(I).TabIndex = 90
        Me.pnlExpCatTotals.Controls.Add(dynlblExPerAlt(I))
        ColXcoord = ColXcoord + AllotW

        ' expense allotments panel - monthly
        dynlblExPer(I) = New System.Windows.Forms.Label
        dynlblExPer(I).Location = New System.Drawing.Point(ColXcoord + Spacing, VSpacing / 2)
        dynlblExPer(I).Size = New System.Drawing.Size(ExpPerW - (Spacing * 2), N - VSpacing)
        ' The period column of the totals row labels the value to its left as monthly.
        dynlblExPer(I).Text = "Monthly"
        dynlblExPer(I).TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        dynlblExPer(I).Font = New System.Drawing.Font("Arial", 9.0F, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        dynlblExPer(I).TabIndex = 90
        Me.pnlExpCatTotals.Controls.Add(dynlblExPer(I))
        ColXcoord = ColXcoord + ExpPerW

        ' allotment weekly equivalents panel
        dynlblExWkly(I) = New System.Windows.Forms.Label
        dynlblExWkly(I).Location = New System.Drawing.Point(ColXcoord + Spacing, VSpacing / 2)
        dynlblExWkly(I).Size = New System.Drawing.Size(WklyW - (Spacing * 2), N - VSpacing)
        ' Weekly total from Compute, or 0 when there are no expense rows.
        dynlblExWkly(I).Text = Format(ExPerWeekly, "c")
        If ExPerWeekly <= -(0.005) Then dynlblExWkly(I).ForeColor = Color.Red
        dynlblExWkly(I).TextAlign = System.Drawing.ContentAlignment.MiddleRight
        dynlblExWkly(I).Font = New System.Drawing.Font("Arial", 9.0F, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        dynlblExWkly(I).TabIndex = 90
        Me.pnlExpCatTotals.Controls.Add(dynlblExWkly(I))

        '''' we have an expense table at this point
        '''' done with making expenses table

        '''''''''''''''''''''''''''''''''''''''''''''''''''''
        ' create an income data table

        ' reset some data values
        DailyFrequency = 0
        ' The accumulators are reused for income, so they must be zeroed after the expense monthly
        ' total is computed.
        WeeklyFrequency = 0
        BiweeklyFrequency = 0
        HalfmonthlyFrequency = 0
        MonthFrequency = 0
        YearlyFrequency = 0

        ' Income rows have a single adjustment column (AllAdj) and no CurAvl column, so the income
        ' layout skips those widths.
        Dim InDT As New DataTable("IncTB")

        ' create table column objects
        ' scalar identifiers - later to be used as rows in dynmaic tables
        InDT.Columns.Add("ID", Type.GetType("System.Single"))
        InDT.Columns.Add("Nm")
        ' fields to be dynamically displayed - editable by user
        InDT.Columns.Add("AllAdj", Type.GetType("System.Decimal"))
        ' dynamically calculated and/or non-editable fields
        InDT.Columns.Add("Allot", Type.GetType("System.Decimal"))
        InDT.Columns.Add("Period")
        InDT.Columns.Add("Pref", Type.GetType("System.Boolean"))
        InDT.Columns.Add("Dscr")
        InDT.Columns.Add("Note")
        InDT.Columns.Add("Weekly", Type.GetType("System.Decimal"))
        InDT.Columns.Add("Arch", Type.GetType("System.Boolean"))

        ' get column values - one row at a time - from the income categories table
        Dim IncomeCmd As New OleDbCommand("SELECT CatInc_ID, Name, Per_Allotment, Periodicity, IsPreferred, IsArchived, Description, Notes FROM Categories WHERE Type = 'Income' ORDER BY List_Position", pblConnectionObject)
        ' add one row to the data table for each row read
        pblConnectionObject.Open()
        ' CloseConnection makes closing this reader also close the connection, which is why the
        ' connection is opened again before the unbudgeted-income queries.
        Dim incomeTable As OleDbDataReader = IncomeCmd.ExecuteReader(CommandBehavior.CloseConnection)
        While incomeTable.Read()
            Dim InRow As DataRow
            InRow = InDT.NewRow()
            InRow("ID") = incomeTable.GetValue(0) ' CatID - actually considered as scalar, but this IS the class of the value
            ' Income adjustment starts at zero on each refresh.
            InRow("AllAdj") = 0
            InRow("Period") = incomeTable.GetString(3)
            InRow("Pref") = incomeTable.GetBoolean(4)
            InRow("Arch") = incomeTable.GetBoolean(5)
            InRow("Dscr") = incomeTable.GetString(6)
            InRow("Note") = incomeTable.GetString(7)

            ' add a mark to the end of the name if it represents a preferred category
            ' mark preferred categories
            If InRow("Pref") = True Then
                CatName = " **"
            Else
                CatName = ""
            End If
            ' mark/clean-up archived categories
            If InRow("Arch") = True Then
                ' Archived income categories contribute 0 and are marked " (archived)", replacing
                ' any " **".
                InRow("Allot") = 0
                CatName = " (archived)"
            Else
                InRow("Allot") = incomeTable.GetValue(2)  ' period allotment
            End If
            ' now do the naming/labelling of named objects
            InRow("Nm") = incomeTable.GetString(1) & CatName

            ' Calculate Weekly Income
            Select Case CStr(InRow("Period"))
                ' Same weekly conversion as for expenses, e.g. a Monthly income of 3000 gives
                ' 36000 / 52.17857 ≈ 689.94 per week.
                Case "Daily"
                    DailyFrequency = DailyFrequency + InRow("Allot")
                    InRow("Weekly") = InRow("Allot") * 7
                Case "Weekly"
                    WeeklyFrequency = WeeklyFrequency + InRow("Allot")
                    InRow("Weekly") = InRow("Allot")
                Case "Biweekly"
                    BiweeklyFrequency = BiweeklyFrequency + InRow("Allot")
                    InRow("Weekly") = InRow("Allot") / 2
                Case "Semi-monthly"
                    HalfmonthlyFrequency = HalfmonthlyFrequency + InRow("Allot")
                    InRow("Weekly") = (InRow("Allot") * 24) / WeeksPerYear
                Case "Monthly"
                    MonthFrequency = MonthFrequency + InRow("Allot")
                    InRow("Weekly") = (InRow("Allot") * 12) / WeeksPerYear
                Case "Yearly"
                    YearlyFrequency = YearlyFrequency + InRow("Allot")
                    InRow("Weekly") = InRow("Allot") / WeeksPerYear
                Case Else
                    ' Unknown periodicity: message only, no accumulation, Weekly left empty, row
                    ' still added.
                    MsgBox("Invalid periodicity descriptor for " & InRow("Nm"))
            End Select

            ' place row in table
            InDT.Rows.Add(InRow)
        End While
        ' Closing the reader also closes the connection here.
        incomeTable.Close()
        ' now we have an income table
        NumIncCats = InDT.Rows.Count()
        ' IncTB joins ExpTB in CatDataSet.
        CatDataSet.Tables.Add(InDT)

        '''''''''''''''''''''''''''''''''''''''''''''''''''''
        ' fill in and format an income table dynamically

        ' resize arrays to accomodate dynamic table
        ReDim dynrbtInCat(NumIncCats - 1)
        ' One adjustment box per income row; there are no expense or balance arrays for income.
        ReDim dyntxbAllAdj(NumIncCats - 1)
        ' Upper bound NumIncCats + 1 gives two extra slots: index NumIncCats for the income totals
        ' row and NumIncCats + 1 for the difference row in pnlTotals.
        ReDim dynlblInPerAlt(NumIncCats + 1)
        ReDim dynlblInPer(NumIncCats + 1)
        ReDim dynlblInWkly(NumIncCats + 1)
        ReDim dynlblInNote(NumIncCats - 1)

        ' Income tab indices continue after the last expense pair, one higher.
        TabStart = TabStart + 1

        For I = 0 To NumIncCats - 1

            ' category names panel
            ColXcoord = 0
            ' Income rows use the same pitch and margin as expense rows in their own pair of
            ' panels.
            dynrbtInCat(I) = New System.Windows.Forms.RadioButton
            dynrbtInCat(I).Location = New System.Drawing.Point(ColXcoord + Spacing, RowYcoord + (N * I))
            dynrbtInCat(I).Size = New System.Drawing.Size(RbW - (Spacing * 2), N - VSpacing)
            CatName = InDT.Rows(I).Item("Nm")
            TipAddendum = ""
            If CatName.Length > 20 Then
                TipAddendum = CatName
                If InDT.Rows(I).Item("Dscr") <> "" Then TipAddendum = TipAddendum & Chr(10)
                CatName = CatName.Substring(0, 20)
            End If
            dynrbtInCat(I).Text = "   " & CatName
            dynrbtInCat(I).TextAlign = System.Drawing.ContentAlignment.MiddleLeft
            dynrbtInCat(I).TabIndex = 90
            If InDT.Rows(I).Item("Pref") = True Then
                Tips.SetToolTip(Me.dynrbtInCat(I), TipAddendum & InDT.Rows(I).Item("Dscr") & " (preferred category)")
            Else
                Tips.SetToolTip(Me.dynrbtInCat(I), TipAddendum & InDT.Rows(I).Item("Dscr"))
            End If
            Me.pnlIncCat.Controls.Add(dynrbtInCat(I))
            ' Clicking an income radio button runs ClearExpenseButtons, the counterpart of the
            ' expense-side handler.
            AddHandler dynrbtInCat(I).Click, AddressOf ClearExpenseButtons

            ' expense adjustment - starting on the right side
            ColXcoord = 0
            ' No expense-adjustment box on income rows, but the same width (or toggle-button
            ' width) is skipped so income columns align with expense columns.
            If ShowExpAdj = True Then
                ColXcoord = ColXcoord + ExpAdjW
            Else
                ' adjust for width of now-missing panel
                ColXcoord = ColXcoord + cbtShowExpAdj.Width + ShiftPad
            End If

            ' available adjustments panel
            If ShowAllAdj = True Then

                ' The income adjustment box sits under the expense panel's available-adjustment
                ' column.
                dyntxbAllAdj(I) = New System.Windows.Forms.TextBox
                dyntxbAllAdj(I).Location = New System.Drawing.Point(ColXcoord + Spacing, RowYcoord + (N * I))
                dyntxbAllAdj(I).Size = New System.Drawing.Size(AllAdjW - (Spacing * 2), N - VSpacing)
                dyntxbAllAdj(I).Text = ""
                dyntxbAllAdj(I).TextAlign = HorizontalAlignment.Right
                ' One editable box per income row, so TabStart still steps by 2.
                dyntxbAllAdj(I).TabIndex = TabStart

                ' Archived income categories get a disabled grey box.
                If InDT.Rows(I).Item("Arch") = True Then
                    dyntxbAllAdj(I).Enabled = False
                    dyntxbAllAdj(I).BackColor = Color.Gainsboro
                End If

                Me.pnlIncCatData.Controls.Add(dyntxbAllAdj(I))

                ' link to super-duper adjustment code
                AddHandler dyntxbAllAdj(I).Leave, AddressOf LeavingField
                AddHandler dyntxbAllAdj(I).KeyDown, AddressOf KeyOps
                AddHandler dyntxbAllAdj(I).Enter, AddressOf ScrollToControl
                AddHandler dyntxbAllAdj(I).GotFocus, AddressOf FocusCell

                ColXcoord = ColXcoord + AllAdjW
            ElseIf ShowExpAdj = True Then

                ' adjust for width of now-missing panel
                ColXcoord = ColXcoord + cbtShowAllAdj.Width + ShiftPad

            End If

            ' income allotments panel - alteranate periodicity
            ColXcoord = ColXcoord + CurAvlW
            ' The current-balance width was skipped just above because income has no balance
            ' column, so allotments line up with the expense allotment column.
            dynlblInPerAlt(I) = New System.Windows.Forms.Label
            dynlblInPerAlt(I).Location = New System.Drawing.Point(ColXcoord + Spacing, RowYcoord + (N * I))
            dynlblInPerAlt(I).Size = New System.Drawing.Size(AllotW - (Spacing * 2), N - VSpacing)
            dynlblInPerAlt(I).Text = Format(InDT.Rows(I).Item("Allot"), "n")
            dynlblInPerAlt(I).TextAlign = System.Drawing.ContentAlignment.MiddleRight
            dynlblInPerAlt(I).TabIndex = 90
            Me.pnlIncCatData.Controls.Add(dynlblInPerAlt(I))
            ' Shares the allotment, period and note double-click handlers with the expense labels.
            AddHandler dynlblInPerAlt(I).DoubleClick, AddressOf CatAllotment_DoubleClick
            ColXcoord = ColXcoord + AllotW

            ' income allotments panel - periodicity
            dynlblInPer(I) = New System.Windows.Forms.Label
            dynlblInPer(I).Location = New System.Drawing.Point(ColXcoord + Spacing, RowYcoord + (N * I))
            dynlblInPer(I).Size = New System.Drawing.Size(ExpPerW - (Spacing * 2), N - VSpacing)
            dynlblInPer(I).Text = InDT.Rows(I).Item("Period")
            dynlblInPer(I).TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            dynlblInPer(I).TabIndex = 90
            Me.pnlIncCatData.Controls.Add(dynlblInPer(I))
            AddHandler dynlblInPer(I).DoubleClick, AddressOf CatPeriod_DoubleClick
            ColXcoord = ColXcoord + ExpPerW

            ' weekly allotments panel
            dynlblInWkly(I) = New System.Windows.Forms.Label
            dynlblInWkly(I).Location = New System.Drawing.Point(ColXcoord + Spacing, RowYcoord + (N * I))
            dynlblInWkly(I).Size = New System.Drawing.Size(WklyW - (Spacing * 2), N - VSpacing)
            ' Weekly equivalent from the income read loop.
            dynlblInWkly(I).Text = Format(InDT.Rows(I).Item("Weekly"), "n")
            dynlblInWkly(I).TextAlign = System.Drawing.ContentAlignment.MiddleRight
            dynlblInWkly(I).TabIndex = 90
            Me.pnlIncCatData.Controls.Add(dynlblInWkly(I))
            ColXcoord = ColXcoord + WklyW

            ' category description panel
            dynlblInNote(I) = New System.Windows.Forms.Label
            dynlblInNote(I).Location = New System.Drawing.Point(ColXcoord + Spacing, RowYcoord + (N * I))
            dynlblInNote(I).Size = New System.Drawing.Size(NoteW - (Spacing * 2), N - VSpacing)
            NoteString = InDT.Rows(I).Item("Note")
            ' Same 43-character cut and tooltip as the expense notes.
            If NoteString.Length > 43 Then
                NoteString = NoteString.Substring(0, 43) & "..."
                Tips.SetToolTip(Me.dynlblInNote(I), InDT.Rows(I).Item("Note"))
            End If
            dynlblInNote(I).Text = NoteString
            dynlblInNote(I).TextAlign = System.Drawing.ContentAlignment.MiddleLeft
            dynlblInNote(I).TabIndex = 90
            Me.pnlIncCatData.Controls.Add(dynlblInNote(I))
            AddHandler dynlblInNote(I).DoubleClick, AddressOf CatNote_DoubleClick

            ' Keeps the two-per-row step used for expenses.
            TabStart = TabStart + 2

        Next

        ' adjust panels to dynamic table size
        Me.pnlIncCat.Height = RowYcoord + ((N * I) + VSpacing)
        ' Income panel height follows the same formula, 7 + 23 × rows + 3.
        Me.pnlIncCatData.Height = Me.pnlIncCat.Height
        Me.VScrollInc.Maximum = Me.pnlIncCat.Height

        'Calculate Monthly Frequency
        InPerMonthly = (YearlyFrequency + MonthFrequency * 12 + HalfmonthlyFrequency * 24 + BiweeklyFrequency * WeeksPerYear / 2 + WeeklyFrequency * WeeksPerYear + DailyFrequency * 365.25) / 12

        ' Compute runs only when income rows exist; otherwise the weekly total is 0.
        If InDT.Rows.Count > 0 Then
            InPerWeekly = InDT.Compute("Sum(Weekly)", "ID > 0")
        Else
            InPerWeekly = 0
        End If

        ' fill in the totals row
        ' RBW = category label width
        ColXcoord = 0

        ' RBW = category label width
        dynlblTotal(1) = New System.Windows.Forms.Label
        ' Income "Total" caption goes in pnlIncCatTot; its values go in pnlIncCatTotals.
        dynlblTotal(1).Location = New System.Drawing.Point(ColXcoord + Spacing, VSpacing / 2)
        dynlblTotal(1).Size = New System.Drawing.Size(RbW - (Spacing * 2), N - VSpacing)
        dynlblTotal(1).Text = "       Total"
        dynlblTotal(1).TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        dynlblTotal(1).Font = New System.Drawing.Font("Arial", 9.0F, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        dynlblTotal(1).TabIndex = 90
        Me.pnlIncCatTot.Controls.Add(dynlblTotal(1))

        ' ExpAdj width = adjustments panel width
        ColXcoord = 0
        ' The income totals row skips the expense-adjustment column the same way the rows do.
        If ShowExpAdj = True Then
            ColXcoord = ColXcoord + ExpAdjW
        Else
            ' adjust for width of now-missing panel
            ColXcoord = ColXcoord + cbtShowExpAdj.Width + ShiftPad
        End If

        If ShowAllAdj = True Then

            ' Uses slot 1 of dynlblTotAvlAdj; slot 0 is the expense totals row.
            dynlblTotAvlAdj(1) = New System.Windows.Forms.Label
            dynlblTotAvlAdj(1).Location = New System.Drawing.Point(ColXcoord + Spacing, VSpacing / 2)
            dynlblTotAvlAdj(1).Size = New System.Drawing.Size(AllAdjW - (Spacing * 2), N - VSpacing)
            dynlblTotAvlAdj(1).Text = Format(0, "c")
            dynlblTotAvlAdj(1).TextAlign = System.Drawing.ContentAlignment.MiddleRight
            dynlblTotAvlAdj(1).Font = New System.Drawing.Font("Arial", 9.0F, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            dynlblTotAvlAdj(1).TabIndex = 90
            Me.pnlIncCatTotals.Controls.Add(dynlblTotAvlAdj(1))
            ColXcoord = ColXcoord + AllAdjW

        ElseIf ShowExpAdj = True Then

            ' adjust for width of now-missing panel
            ColXcoord = ColXcoord + cbtShowAllAdj.Width + ShiftPad

        End If

        ' Skips the current-balance column, as in the income rows.
        ColXcoord = ColXcoord + CurAvlW

        ' income allotments panel - monhly
        dynlblInPerAlt(I) = New System.Windows.Forms.Label
        dynlblInPerAlt(I).Location = New System.Drawing.Point(ColXcoord + Spacing, VSpacing / 2)
        dynlblInPerAlt(I).Size = New System.Drawing.Size(AllotW - (Spacing * 2), N - VSpacing)
        ' Monthly-equivalent income from the reset accumulators.
        dynlblInPerAlt(I).Text = Format(InPerMonthly, "c")
        If InPerMonthly <= -(0.005) Then dynlblInPerAlt(I).ForeColor = Color.Red
        dynlblInPerAlt(I).TextAlign = System.Drawing.ContentAlignment.MiddleRight
        dynlblInPerAlt(I).Font = New System.Drawing.Font("Arial", 9.0F, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        dynlblInPerAlt(I).TabIndex = 90
        Me.pnlIncCatTotals.Controls.Add(dynlblInPerAlt(I))
        ColXcoord = ColXcoord + AllotW

        ' income allotments panel - periodicity
        dynlblInPer(I) = New System.Windows.Forms.Label
        dynlblInPer(I).Location = New System.Drawing.Point(ColXcoord + Spacing, VSpacing / 2)
        dynlblInPer(I).Size = New System.Drawing.Size(ExpPerW - (Spacing * 2), N - VSpacing)
        dynlblInPer(I).Text = "Monthly"
        dynlblInPer(I).TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        dynlblInPer(I).Font = New System.Drawing.Font("Arial", 9.0F, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        dynlblInPer(I).TabIndex = 90
        Me.pnlIncCatTotals.Controls.Add(dynlblInPer(I))
        ColXcoord = ColXcoord + ExpPerW

        ' allotment weekly equivalents panel
        dynlblInWkly(I) = New System.Windows.Forms.Label
        dynlblInWkly(I).Location = New System.Drawing.Point(ColXcoord + Spacing, VSpacing / 2)
        dynlblInWkly(I).Size = New System.Drawing.Size(WklyW - (Spacing * 2), N - VSpacing)
        ' Weekly income total, 0 when there are no income rows.
        dynlblInWkly(I).Text = Format(InPerWeekly, "c")
        If InPerWeekly <= -(0.005) Then dynlblInWkly(I).ForeColor = Color.Red
        dynlblInWkly(I).TextAlign = System.Drawing.ContentAlignment.MiddleRight
        dynlblInWkly(I).Font = New System.Drawing.Font("Arial", 9.0F, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        dynlblInWkly(I).TabIndex = 90
        Me.pnlIncCatTotals.Controls.Add(dynlblInWkly(I))

        ' get the unbudgeted income balance
        pblConnectionObject.Open()
        ' Sums every Allotments amount that belongs to an income category; SUM over no matching
        ' rows returns NULL, read as DBNull and treated as 0.
        Dim UnbudgetedIncomeCmd As New OleDbCommand("SELECT SUM (Amount) FROM Allotments INNER JOIN Categories ON Allotments.CatInc_ID = Categories.CatInc_ID WHERE Categories.Type = 'Income'", pblConnectionObject)
        Dim tempobject As Object = UnbudgetedIncomeCmd.ExecuteScalar()
        If tempobject Is DBNull.Value Then
            UnbudgetedIncome = 0
        Else
            UnbudgetedIncome = CDec(tempobject)
        End If

        ' Subtracts the same sum for expense categories, e.g. 1500 in income allotments minus 1200
        ' in expense allotments gives 300 unbudgeted.
        UnbudgetedIncomeCmd = New OleDbCommand("SELECT SUM (Amount) FROM Allotments INNER JOIN Categories ON Allotments.CatInc_ID = Categories.CatInc_ID WHERE Categories.Type = 'Expense'", pblConnectionObject)
        tempobject = UnbudgetedIncomeCmd.ExecuteScalar()
        If tempobject Is DBNull.Value Then
            ' No expense allotments: the income sum stands unchanged.
            UnbudgetedIncome = UnbudgetedIncome
        Else
            UnbudgetedIncome = UnbudgetedIncome - CDec(tempobject)
        End If

        ' Closed before the remaining controls are built, ending the last database use in this
        ' method.
        pblConnectionObject.Close()
        ' finished getting the unbudgeted income balance

        ' final row of totals blocks

        I = I + 1

        ' RBW = category label width
        ColXcoord = 0

        ' RBW = category label width
        dynlblTotal(2) = New System.Windows.Forms.Label
        ' The caption for the last totals row goes in pnlTot while its values go in pnlTotals.
        dynlblTotal(2).Location = New System.Drawing.Point(ColXcoord + Spacing, VSpacing / 2)
        dynlblTotal(2).Size = New System.Drawing.Size(RbW - (Spacing * 2), N - VSpacing)
        dynlblTotal(2).Text = "       Unbudgeted Income"
        dynlblTotal(2).TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        dynlblTotal(2).Font = New System.Drawing.Font("Arial", 9.0F, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        dynlblTotal(2).TabIndex = 90
        Me.pnlTot.Controls.Add(dynlblTotal(2))

        ' ExpAdj width = adjustments panel width
        ColXcoord = 0
        ' The column offsets are repeated so the unbudgeted value lands under the current-balance
        ' column.
        If ShowExpAdj = True Then
            ColXcoord = ColXcoord + ExpAdjW
        Else
            ' adjust for width of now-missing panel
            ColXcoord = ColXcoord + cbtShowExpAdj.Width + ShiftPad
        End If

        ' The last totals row has no adjustment labels, only the width offsets.
        If ShowAllAdj = True Then
            ColXcoord = ColXcoord + AllAdjW
        ElseIf ShowExpAdj = True Then
            ' adjust for width of now-missing panel
            ColXcoord = ColXcoord + cbtShowAllAdj.Width + ShiftPad
        End If

        ' CurAll width = current allotment balance panel
        dynlblUnbTot = New System.Windows.Forms.Label
        ' A single label field rather than an array, since there is only one unbudgeted value.
        dynlblUnbTot.Location = New System.Drawing.Point(ColXcoord + Spacing, VSpacing / 2)
        dynlblUnbTot.Size = New System.Drawing.Size(CurAvlW - (Spacing * 2), N - VSpacing)
        dynlblUnbTot.Text = Format(UnbudgetedIncome, "c")
        dynlblUnbTot.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        dynlblUnbTot.Font = New System.Drawing.Font("Arial", 9.0F, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        dynlblUnbTot.TabIndex = 90
        ' Default tooltip, replaced below when the value is negative.
        Tips.SetToolTip(Me.dynlblUnbTot, "Income that has been allocated for budgeting" & Chr(13) & "but has not yet been assigned to any expense category")
        ' Negative values (−0.005 or lower) turn red, get a warning tooltip and become clickable.
        If UnbudgetedIncome <= -(0.005) Then
            dynlblUnbTot.ForeColor = Color.Red
            Tips.SetToolTip(Me.dynlblUnbTot, "WARNING - NEGATIVE! Click on value for more info.")
            ' Clicking the red value runs NegUnbIncome.
            AddHandler dynlblUnbTot.Click, AddressOf NegUnbIncome
            ' NegUnbIncome is also run directly, with no sender, only while ShowedUnbIncWarning is
            ' False; setting the flag stops later refreshes from running it again.
            If ShowedUnbIncWarning = False Then
                NegUnbIncome(Nothing, Nothing)
                ShowedUnbIncWarning = True
            End If
        End If
        Me.pnlTotals.Controls.Add(dynlblUnbTot)
        ColXcoord = ColXcoord + CurAvlW

        ' difference of allotments panel - monhly
        dynlblInPerAlt(I) = New System.Windows.Forms.Label
        dynlblInPerAlt(I).Location = New System.Drawing.Point(ColXcoord + Spacing, VSpacing / 2)
        dynlblInPerAlt(I).Size = New System.Drawing.Size(AllotW - (Spacing * 2), N - VSpacing)
        ' Monthly income minus monthly expenses, e.g. 3000 − 2500 = 500; a negative result means
        ' expenses exceed income.
        dynlblInPerAlt(I).Text = Format(InPerMonthly - MonthlyFrequency, "c")
        dynlblInPerAlt(I).TextAlign = System.Drawing.ContentAlignment.MiddleRight
        dynlblInPerAlt(I).Font = New System.Drawing.Font("Arial", 9.0F, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        dynlblInPerAlt(I).TabIndex = 90
        Tips.SetToolTip(Me.dynlblInPerAlt(I), "Difference between income allotments and expense allotments (monthly)")
        ' The sign is checked by converting the displayed currency text back to Decimal.
        If CDec(dynlblInPerAlt(I).Text) <= -(0.005) Then dynlblInPerAlt(I).ForeColor = Color.Red
        Me.pnlTotals.Controls.Add(dynlblInPerAlt(I))
        ColXcoord = ColXcoord + AllotW

        ' expense allotments panel - monthly
        dynlblInPer(I) = New System.Windows.Forms.Label
        dynlblInPer(I).Location = New System.Drawing.Point(ColXcoord + Spacing, VSpacing / 2)
        dynlblInPer(I).Size = New System.Drawing.Size(ExpPerW - (Spacing * 2), N - VSpacing)
        ' Labels the difference to its left as monthly.
        dynlblInPer(I).Text = "Monthly"
        dynlblInPer(I).TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        dynlblInPer(I).Font = New System.Drawing.Font("Arial", 9.0F, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        dynlblInPer(I).TabIndex = 90
        Me.pnlTotals.Controls.Add(dynlblInPer(I))
        ColXcoord = ColXcoord + ExpPerW

        ' allotment weekly equivalents panel
        dynlblInWkly(I) = New System.Windows.Forms.Label
        dynlblInWkly(I).Location = New System.Drawing.Point(ColXcoord + Spacing, VSpacing / 2)
        dynlblInWkly(I).Size = New System.Drawing.Size(WklyW - (Spacing * 2), N - VSpacing)
        ' Weekly income minus weekly expenses, from the two Compute totals.
        dynlblInWkly(I).Text = Format(InPerWeekly - ExPerWeekly, "c")
        dynlblInWkly(I).TextAlign = System.Drawing.ContentAlignment.MiddleRight
        dynlblInWkly(I).Font = New System.Drawing.Font("Arial", 9.0F, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        dynlblInWkly(I).TabIndex = 90
        Tips.SetToolTip(Me.dynlblInWkly(I), "Difference between income allotments and expense allotments (weekly)")
        If CDec(dynlblInWkly(I).Text) <= -(0.005) Then dynlblInWkly(I).ForeColor = Color.Red
        Me.pnlTotals.Controls.Add(dynlblInWkly(I))

        ' Visible data height is the main panel minus header, totals and horizontal scroll bar;
        ' the income side is computed the same way.
        pnlBudgetedHeight = Me.pnlExpCatMain.Height - Me.pnlExpCatHeader.Height - Me.pnlExpCatTotals.Height - Me.HScrollExp.Height
        pnlIncBudgetedHeight = Me.pnlIncCatMain.Height - Me.pnlIncCatHeader.Height - Me.pnlIncCatTotals.Height - Me.HScrollInc.Height
        ' Width left for the data columns after the names panel and the vertical scroll bar.
        pnlBudgetedWidth = Me.pnlExpCatMain.Width - Me.pnlExpCat.Width - Me.VScrollExp.Width
        ' The bar is enabled only when the content is taller than the viewport; LargeChange is one
        ' viewport, clamped at 0.
        If Me.VScrollExp.Maximum > pnlBudgetedHeight Then
            Me.VScrollExp.LargeChange = Math.Max(0, pnlBudgetedHeight)
            ' One twentieth of a page per small step, at least 1: a 200-pixel viewport scrolls 10
            ' per arrow click.
            Me.VScrollExp.SmallChange = Math.Max(1, Me.VScrollExp.LargeChange / 20)
            Me.VScrollExp.Enabled = True
        Else
            Me.VScrollExp.Enabled = False
        End If

        If Me.VScrollInc.Maximum > pnlIncBudgetedHeight Then
            Me.VScrollInc.LargeChange = Math.Max(0, pnlIncBudgetedHeight)
            Me.VScrollInc.SmallChange = Math.Max(1, Me.VScrollInc.LargeChange / 20)
            Me.VScrollInc.Enabled = True
        Else
            Me.VScrollInc.Enabled = False
        End If

        If Me.HScrollExp.Maximum > pnlBudgetedWidth Then
            Me.HScrollExp.LargeChange = Math.Max(0, pnlBudgetedWidth)
            Me.HScrollExp.SmallChange = Math.Max(1, Me.HScrollExp.LargeChange / 20)
            Me.HScrollExp.Enabled = True
            ' The income bar copies the expense bar's page sizes because both panels have the same
            ' width and scroll together.
            Me.HScrollInc.LargeChange = Me.HScrollExp.LargeChange
            Me.HScrollInc.SmallChange = Me.HScrollExp.SmallChange
            Me.HScrollInc.Enabled = True
        Else
            Me.HScrollExp.Enabled = False
            Me.HScrollInc.Enabled = False
        End If

        ' Ends the layout suspension begun at the top so all new controls are laid out at once.
        Me.ResumeLayout()

        ' set focus on first adjustment textbox
        If ShowExpAdj = True Then
            ' Focus goes to the first expense adjustment box when that column is shown, otherwise
            ' to the first available-adjustment box; with both hidden focus is left alone.
            Me.dyntxbExpAdj(0).Focus()
        ElseIf ShowAllAdj Then
            Me.dyntxbAvlAdj(0).Focus()
        End If

    End Sub
End Class
