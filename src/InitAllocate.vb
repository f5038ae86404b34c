''' <summary>
''' A form that builds one label and one editable amount box for each row of an income table and an
''' expense table, works out the funds available from six balances, and keeps running totals of what
''' has been allocated and budgeted. The constructor stores the two tables and the balances. Load
''' builds the controls, sums each table's "Bal" column and calls UpdateTotals once. Leaving a box,
''' or pressing Enter in it, re-reads every box in that group, writes the parsed amounts back to the
''' matching row's "Bal" and refreshes the totals. IncValid and ExpValid are shared by the update
''' routines and decide whether each total shows an amount or "ERROR".
''' </summary>
Public Class InitAllocate
    Friend InTable As DataTable
    Friend ExTable As DataTable
    ''' <summary>
    ''' Load adds the first three of these balances and subtracts the last three to get Avail; they
    ''' are not used after that.
    ''' </summary>
    Private ChkAvail, RcvAvail, CshAvail, CrdBal, DbtBal, TBBudgeted As Decimal

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Both tables must have "Name", "Allot", "Per" and "Bal" columns. Box number Index is tied to
    ''' row number Index, so the row order must not change while the form is open.
    ''' </summary>
    Public Sub New(ByVal ITb As DataTable, ByVal ETB As DataTable, ByVal ChkAvl As Decimal, _
                        ByVal RcvAvl As Decimal, ByVal CshAvl As Decimal, _
                        ByVal CrdBl As Decimal, ByVal DbtBl As Decimal, ByVal TBBd As Decimal)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        InTable = ITb
        ' The references are kept, not copies, so the writes to "Bal" in the update routines
        ' change the caller's tables directly.
        ExTable = ETB

        ChkAvail = ChkAvl
        RcvAvail = RcvAvl
        CshAvail = CshAvl
        CrdBal = CrdBl
        DbtBal = DbtBl
        TBBudgeted = TBBd
    End Sub

#End Region

    Private dynlblIncHeading As Label
    ''' <summary>
    ''' Each array starts with one empty slot and is resized in Load only when its table has rows.
    ''' With zero rows the slot stays Nothing, and it is never read because every loop runs to Count
    ''' - 1.
    ''' </summary>
    Private dynlblIncCat(0) As Label
    Private dyntxbIncAlloc(0) As TextBox
    Private dynlblExpHeading As Label
    Private dynlblExpCat(0) As Label
    Private dyntxbExpAlloc(0) As TextBox

    Private IncTotal, ExpTotal As Decimal
    ''' <summary>
    ''' These counts are taken once in Load and size both the arrays and the update loops. Rows
    ''' added to a table later get no box.
    ''' </summary>
    Private IncCount, ExpCount As Integer
    Private IncValid As Boolean = True 'False while an income box holds a non-numeric entry
    Private ExpValid As Boolean = True 'False while an expense box holds a non-numeric entry
    ''' <summary>
    ''' Avail is computed once in Load, and UpdateTotals measures the income total against it.
    ''' </summary>
    Private Avail As Decimal 'Available funds that can be allocated

    Private Tips As New ToolTip

    Private Sub InitAllocate_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Layout is suspended while dozens of controls are added and resumed at the end of Load.
        Me.SuspendLayout()

        Dim Index As Integer
        Dim ChkStr, RcvStr, CshStr, CrdStr, DbtStr As String
        Dim BudgStr, AvalStr As String
        Dim longest As Integer

        ' Controls are stacked downward from xTop. numCols serves as a 2-pixel gap: after a
        ' heading, and as the amount taken off each row's 22-pixel height.
        Dim xLeft As Integer = 10
        Dim xTop As Integer = 7
        Dim xHeight As Integer = 22
        Dim numCols As Integer = 2

        Dim ColWidth As Integer = 10
        Dim CurCol As Integer

        Dim CatWidth As Integer = 150
        Dim AllocWidth As Integer = 300
        Dim AmtWidth As Integer = 98

        IncTotal = 0
        ExpTotal = 0


        'Build the dynamic list of Income categories
        dynlblIncHeading = New Label()
        dynlblIncHeading.Location = New Point(xLeft, xTop)
        dynlblIncHeading.Size = New Size(CatWidth, xHeight)
        dynlblIncHeading.Text = "Income Sources"
        dynlblIncHeading.Font = New Font("Arial", 10, FontStyle.Underline Or FontStyle.Bold)
        dynlblIncHeading.TextAlign = ContentAlignment.BottomLeft
        pnlCategories.Controls.Add(dynlblIncHeading)

        ' For example, the heading sits at top 7, so the first income row starts at 7 + 22 + 2 =
        ' 31.
        xTop += xHeight + numCols

        IncCount = InTable.Rows.Count 'Use this value to redim the global arrays so that it does not change
        'Load income category list here
        If IncCount > 0 Then
            ReDim dynlblIncCat(IncCount - 1)
            ReDim dyntxbIncAlloc(IncCount - 1)
            For Index = 0 To IncCount - 1

                ' The label starts at x = 20. After it, CurCol moves to 20 + 300 + 20 = 340, where
                ' the amount box goes.
                CurCol = xLeft + ColWidth 'Set beginning of line

                '****  Income Category Label
                dynlblIncCat(Index) = New Label()
                dynlblIncCat(Index).Location = New Point(CurCol, xTop + xHeight * Index)
                dynlblIncCat(Index).Size = New Size(AllocWidth, xHeight - numCols)
                ' The label shows the name, then the "Allot" value as currency and the "Per" value
                ' in parentheses.
                dynlblIncCat(Index).Text = InTable.Rows(Index).Item("Name") & "        (" _
                                  & Format(InTable.Rows(Index).Item("Allot"), "c") & "   " _
                                  & InTable.Rows(Index).Item("Per") & ")"
                dynlblIncCat(Index).Font = New Font("Arial", 9)
                dynlblIncCat(Index).TextAlign = ContentAlignment.MiddleLeft
                pnlCategories.Controls.Add(dynlblIncCat(Index))
                CurCol = CurCol + AllocWidth + ColWidth * 2

                '****  Income Allocation Amount (Textbox)
                dyntxbIncAlloc(Index) = New TextBox()
                dyntxbIncAlloc(Index).Location = New Point(CurCol, xTop + xHeight * Index)
                dyntxbIncAlloc(Index).Size = New Size(AmtWidth, xHeight - numCols)
                ' The box holds currency-formatted text, which the update routines later parse
                ' back with IsNumeric and CDec.
                dyntxbIncAlloc(Index).Text = Format(InTable.Rows(Index).Item("Bal"), "c")
                dyntxbIncAlloc(Index).Font = New Font("Arial", 9)
                dyntxbIncAlloc(Index).TextAlign = HorizontalAlignment.Right

                pnlCategories.Controls.Add(dyntxbIncAlloc(Index))

                ' Each box in a group shares the same two handlers, so an edit in any box rescans
                ' the whole group.
                AddHandler dyntxbIncAlloc(Index).Leave, AddressOf IncLeave
                AddHandler dyntxbIncAlloc(Index).KeyDown, AddressOf IncEnterKey

                ' The starting total is summed from the table, so it matches the amounts shown in
                ' the boxes.
                IncTotal += InTable.Rows(Index).Item("Bal")

            Next

            ' When the loop ends, Index equals IncCount, so this skips every row plus one blank
            ' row. With 3 rows at 31, 53 and 75, the expense heading lands at 31 + 66 + 22 = 119.
            xTop += xHeight * Index + xHeight

        End If

        'Build the dynamic list of Expense Categories
        dynlblExpHeading = New Label()
        dynlblExpHeading.Location = New Point(xLeft, xTop)
        dynlblExpHeading.Size = New Size(CatWidth, xHeight)
        dynlblExpHeading.Text = "Expense Categories"
        dynlblExpHeading.Font = New Font("Arial", 10, FontStyle.Underline Or FontStyle.Bold)
        dynlblExpHeading.TextAlign = ContentAlignment.BottomLeft
        pnlCategories.Controls.Add(dynlblExpHeading)

        ' The expense rows start the same 24 pixels below their heading.
        xTop += xHeight + numCols

        'Load Expense category list here
        ExpCount = ExTable.Rows.Count 'Use this value to redim the global arrays so that it does not change
        If ExpCount > 0 Then
            ReDim dynlblExpCat(ExpCount - 1)
            ReDim dyntxbExpAlloc(ExpCount - 1)
            For Index = 0 To ExpCount - 1

                CurCol = xLeft + ColWidth 'Set beginning of line

                '****  Expense Category Label
                dynlblExpCat(Index) = New Label()
                dynlblExpCat(Index).Location = New Point(CurCol, xTop + xHeight * Index)
                dynlblExpCat(Index).Size = New Size(AllocWidth, xHeight - numCols)
                dynlblExpCat(Index).Text = ExTable.Rows(Index).Item("Name") & "        (" _
                                  & Format(ExTable.Rows(Index).Item("Allot"), "c") & "   " _
                                  & ExTable.Rows(Index).Item("Per") & ")"
                dynlblExpCat(Index).Font = New Font("Arial", 9)
                dynlblExpCat(Index).TextAlign = ContentAlignment.MiddleLeft
                pnlCategories.Controls.Add(dynlblExpCat(Index))
                CurCol = CurCol + AllocWidth + ColWidth * 2

                '****  Expense Allocation Amount (Textbox)
                dyntxbExpAlloc(Index) = New TextBox()
                dyntxbExpAlloc(Index).Location = New Point(CurCol, xTop + xHeight * Index)
                dyntxbExpAlloc(Index).Size = New Size(AmtWidth, xHeight - numCols)
                dyntxbExpAlloc(Index).Text = Format(ExTable.Rows(Index).Item("Bal"), "c")
                dyntxbExpAlloc(Index).Font = New Font("Arial", 9)
                dyntxbExpAlloc(Index).TextAlign = HorizontalAlignment.Right

                pnlCategories.Controls.Add(dyntxbExpAlloc(Index))

                AddHandler dyntxbExpAlloc(Index).Leave, AddressOf ExpLeave
                AddHandler dyntxbExpAlloc(Index).KeyDown, AddressOf ExpEnterKey

                ExpTotal += ExTable.Rows(Index).Item("Bal")

            Next


        End If

        ' For example, 1000 + 200 + 50 - 300 - 100 - 400 gives 450 available.
        Avail = ChkAvail + RcvAvail + CshAvail - CrdBal - DbtBal - TBBudgeted
        txbFunds.Text = Format(Avail, "c")

        ChkStr = Format(ChkAvail, "c") 'Four funds that go into available amount
        RcvStr = Format(RcvAvail, "c")
        CshStr = Format(CshAvail, "c")
        CrdStr = Format(CrdBal, "c")
        DbtStr = Format(DbtBal, "c")
        BudgStr = Format(TBBudgeted, "c")  'Subtract one fund
        AvalStr = Format(Avail, "c")  'The difference between funds and budget

        ' This is the length of the widest of the seven currency strings, used to pad the tooltip
        ' columns.
        longest = CInt(Math.Max(ChkStr.Length, Math.Max(RcvStr.Length, _
                    Math.Max(CshStr.Length, Math.Max(CrdStr.Length, _
                    Math.Max(DbtStr.Length, Math.Max(BudgStr.Length, _
                    AvalStr.Length)))))))


        ' Each amount is padded on the left to its own length plus 1.8 spaces for every character
        ' it is short of the longest, rounded by CInt. For example, with longest 10 and a
        ' 7-character string, the width is 7 + 5.4, which rounds to 12, giving five leading
        ' spaces. vbCr puts each term on its own line.
        Tips.SetToolTip(Me.txbFunds, " +  " & ChkStr.PadLeft(CInt((longest - ChkStr.Length) * 18 / 10 + ChkStr.Length)) & _
                                "     Checking" & vbCr & " +  " & RcvStr.PadLeft(CInt((longest - RcvStr.Length) * 18 / 10 + RcvStr.Length)) & _
                                 "     Receivables" & vbCr & " +  " & CshStr.PadLeft(CInt((longest - CshStr.Length) * 18 / 10 + CshStr.Length)) & _
                                 "     Cash" & vbCr & " -   " & CrdStr.PadLeft(CInt((longest - CrdStr.Length) * 18 / 10 + CrdStr.Length)) & _
                                 "     Credit" & vbCr & " -   " & DbtStr.PadLeft(CInt((longest - DbtStr.Length) * 18 / 10 + DbtStr.Length)) & _
                                 "     Debt" & vbCr & " -   " & BudgStr.PadLeft(CInt((longest - BudgStr.Length) * 18 / 10 + BudgStr.Length)) & _
                                 "     Income to be budgeted current month" & vbCr & " =  " & _
                                 AvalStr.PadLeft(CInt((longest - AvalStr.Length) * 18 / 10 + AvalStr.Length)) & "     Total Available Funds")

        'Now, set up tool tips for remaining text boxes and labels to explain them
        Tips.SetToolTip(Me.txbAllocated, "Total of all income allocations" & vbCr & _
                        "Income must be allocated to the budget before it can be used.")
        Tips.SetToolTip(Me.txbAllocated2, "Total of all income allocations" & vbCr & _
                        "Income must be allocated to the budget before it can be budgeted.")
        Tips.SetToolTip(Me.txbUnallocated, "Available Funds minus Allocated Funds" & vbCr & _
                        "Unallocated funds will show as 'Free Assets' during Reconciliation." & _
                        vbCr & "A negative (red) value means you have allocated more than you have available.")
        Tips.SetToolTip(Me.txbBudgeted, "Total of all expense allocations" & vbCr & _
                        "Allocated income must be distributed to expense categories before it can be spent.")
        Tips.SetToolTip(Me.txbUnbudgeted, "Allocated Funds minus Budgeted Funds" & vbCr & _
                        "Unbudgeted funds can always be budgeted later." & vbCr & _
                        "A negative (red) value means you have budgeted more than you have allocated and should be corrected.")

        ' The tooltip appears after 400 ms and stays up for 20 seconds, long enough to read the
        ' seven-line breakdown.
        Tips.AutomaticDelay = 400
        Tips.AutoPopDelay = 20000


        'Now, update all the totals
        UpdateTotals()

        Me.ResumeLayout()

    End Sub

#Region "Events  ****************"

    ''' <summary>
    ''' Losing focus on any income box triggers a full rescan of all income boxes.
    ''' </summary>
    Private Sub IncLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        'This routine handles a Leave or lost focus event of the Income textboxes so that 
        'totals can be manipulated
        UpdateIncCats()

    End Sub


    ''' <summary>
    ''' Losing focus on any expense box triggers a full rescan of all expense boxes.
    ''' </summary>
    Private Sub ExpLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        'This routine handles a Leave or lost focus event of the Expense textboxes so that 
        'totals can be manipulated
        UpdateExpCats()

    End Sub

    ''' <summary>
    ''' Only Enter triggers a rescan; all other keys pass through unchanged.
    ''' </summary>
    Private Sub IncEnterKey(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        'This routine handles a keydown event of the Income textboxes
        If e.KeyCode = Keys.Enter Then
            UpdateIncCats()
        End If
    End Sub


    Private Sub ExpEnterKey(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        'This routine handles a keydown event of the Expense textboxes
        If e.KeyCode = Keys.Enter Then
            UpdateExpCats()
        End If
    End Sub

    ''' <summary>
    ''' The routine rebuilds IncTotal from scratch on every call. An empty box counts as zero. On
    ''' the first non-numeric box it shows a message and leaves before UpdateTotals runs, so rows
    ''' before that box have already been reformatted and written back.
    ''' </summary>
    Private Sub UpdateIncCats()
        'This routine handles updating all income categories and running totals
        Dim Index As Integer
        Dim tempdec As Decimal

        IncTotal = 0

        For Index = 0 To IncCount - 1
            ' A cleared box is taken as zero and redisplayed as zero currency, not reported as an
            ' error.
            If dyntxbIncAlloc(Index).Text = "" Then
                tempdec = 0D
            ElseIf Not IsNumeric(dyntxbIncAlloc(Index).Text) Then
                ' The flag stays False until a later scan gets through every box, so UpdateTotals
                ' keeps the income figures at "ERROR" even if an expense edit calls it in between.
                IncValid = False
                MsgBox("Allocation amounts must be numeric values", MsgBoxStyle.OkOnly Or MsgBoxStyle.Exclamation, "Invalid entry")
                txbAllocated.Text = "ERROR"
                txbUnallocated.Text = "ERROR"
                Exit Sub 'Fatal error. Do not update totals.
            Else 'Numeric value entered so use it
                tempdec = CDec(dyntxbIncAlloc(Index).Text)
            End If

            ' Each valid entry is rewritten in the current culture's currency format, so plain
            ' "12.5" is shown the same way as the totals.
            dyntxbIncAlloc(Index).Text = Format(tempdec, "c")
            IncTotal += tempdec
            ' The parsed amount is stored in the row that matches the box's position.
            InTable.Rows(Index).Item("Bal") = tempdec
        Next
        ' The flag is reset only after every box has parsed.
        IncValid = True

        UpdateTotals()

    End Sub


    ''' <summary>
    ''' Works the same way as UpdateIncCats, but for the expense boxes, ExpTotal and ExpValid.
    ''' </summary>
    Private Sub UpdateExpCats()
        'This routine handles updating all expense categories and running totals
        Dim Index As Integer
        Dim tempdec As Decimal

        ExpTotal = 0

        For Index = 0 To ExpCount - 1
            If dyntxbExpAlloc(Index).Text = "" Then
                tempdec = 0D
            ElseIf Not IsNumeric(dyntxbExpAlloc(Index).Text) Then
                ' Only the budgeted and unbudgeted boxes depend on expense entries, so only they
                ' are set to "ERROR" here.
                ExpValid = False
                MsgBox("Allocation amounts must be numeric values", MsgBoxStyle.OkOnly Or MsgBoxStyle.Exclamation, "Invalid entry")
                txbBudgeted.Text = "ERROR"
                txbUnbudgeted.Text = "ERROR"
                Exit Sub 'Fatal error. Do not update totals.
            Else
                tempdec = CDec(dyntxbExpAlloc(Index).Text)
            End If

            dyntxbExpAlloc(Index).Text = Format(tempdec, "c")
            ExpTotal += tempdec
            ExTable.Rows(Index).Item("Bal") = tempdec
        Next
        ExpValid = True

        UpdateTotals()

    End Sub


    ''' <summary>
    ''' The routine fills the summary boxes from the current totals and the two flags. For example,
    ''' with Avail 450, IncTotal 500 and ExpTotal 480, unallocated is -50 and turns red, while
    ''' unbudgeted is 20 and turns green.
    ''' </summary>
    Private Sub UpdateTotals()
        'This routine handles updating the total boxes at the bottom of the form and 
        'accompanies the individual category update routines

        If IncValid Then
            txbAllocated.Text = Format(IncTotal, "c")
            txbUnallocated.Text = Format(Avail - IncTotal, "c")

            txbAllocated2.Text = Format(IncTotal, "c")
        Else
            txbAllocated.Text = "ERROR"
            txbUnallocated.Text = "ERROR"
            txbAllocated2.Text = "ERROR"
        End If
        If ExpValid Then
            txbBudgeted.Text = Format(ExpTotal, "c")
        Else
            txbBudgeted.Text = "ERROR"
        End If
        ' Unbudgeted is the income total minus the expense total, so it needs both groups to be
        ' valid.
        If IncValid And ExpValid Then
            txbUnbudgeted.Text = Format(IncTotal - ExpTotal, "c")
        Else
            txbUnbudgeted.Text = "ERROR"
        End If

        If IncValid Then
            ' The text just written is parsed back. This runs only when that text is an amount,
            ' never "ERROR", and otherwise the color is left as it was.
            If CDec(txbUnallocated.Text) < 0 Then
                txbUnallocated.BackColor = Color.Red
            Else
                txbUnallocated.BackColor = Color.LimeGreen
            End If
        End If

        If IncValid And ExpValid Then
            ' The same check applies to unbudgeted, guarded by both flags, because only then does
            ' the box hold a number.
            If CDec(txbUnbudgeted.Text) < 0 Then
                txbUnbudgeted.BackColor = Color.Red
            Else
                txbUnbudgeted.BackColor = Color.LimeGreen
            End If
        End If

    End Sub


#End Region
End Class
