Imports ADODB
Imports ADOX
Imports System.Data.OleDb
Imports System.Data.OleDb.OleDbParameter

Public Class ReconUnbExp
    Dim HistTable As DataTable
    Dim SortedView As DataView
    Dim Tips As New ToolTip
    Dim NewUnbExp As Decimal
    Dim PreviousUnbExp As Decimal
    Dim ShowingAll As Boolean
    Dim LastTrans
    ''' <summary>
    ''' This must be called before the form loads, since Load displays and compares NewUnbExp.
    ''' </summary>
    Friend Sub GetInput(ByVal UnbExp As Decimal)
        NewUnbExp = UnbExp
    End Sub
    Private Sub ReconUnbExp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim pvtString As String
        Dim CM As OleDbCommand
        Dim PrevUnbExp As Object


        lblNew.Text = Format(NewUnbExp, "c")

        'find identity of last reconciliation
        pblConnectionObject.Open()
        CM = New OleDbCommand("SELECT TOP 1 LastTransID FROM Reconciliations ORDER BY Recon_ID DESC", pblConnectionObject)
        LastTrans = CM.ExecuteScalar
        ' With no reconciliation on record, LastTrans is 0, so every transaction counts as new.
        If LastTrans Is Nothing Then
            LastTrans = 0
        End If

        CM = New OleDbCommand("SELECT SUM (NewUnbudgetedCred) FROM Reconciliations", pblConnectionObject)
        PrevUnbExp = CM.ExecuteScalar
        ' SUM over no rows returns DBNull rather than 0.
        If PrevUnbExp Is DBNull.Value Then
            PreviousUnbExp = 0
        Else
            PreviousUnbExp = PrevUnbExp
        End If
        pblConnectionObject.Close()

        'create and fill Unbudgeted Expenses table
        ShowingAll = False
        RefreshTable(LastTrans)

        'create explanatory text # 2: comparison of unbudgeted expenses since last reconciliation, as expected,
        'with newly posted unbudgeted expenses

        'set default text on second row of explanation
        pvtString = ""
        ' Rows.Count includes the TOTAL row, which RefreshTable adds only when expenses exist. A
        ' count of 0 therefore means no unbudgeted expenses were found after LastTrans.
        If HistTable.Rows.Count > 0 Then

            'scenario 1: normal case of unbudgeted transact.: no need to change default text

            'scenario 2: unbudgeted expense data do not square with expectation, change text
            'there are other possibilities: unbudgeted income (but TELLEVIA menu doesn't let this happen),
            'mixture of income and expenses (which BUDGET menu also doesn'tlet happen). In unlikely case
            'of either of these two possibilities, keep same explanatory text
            If -Math.Round(NewUnbExp, 2) <> Math.Round(SortedView.Item(SortedView.Count - 1).Item("TExp"), 2) Then
                ' This is reached when the TOTAL row (the last sorted row at load) differs from
                ' the negated NewUnbExp. For example, NewUnbExp 25.00 matches a TOTAL of -25.00.
                pvtString = vbLf + vbLf + "** If the sum of the transactions below does not match New Unbudgeted " _
                + "Expenses, this means that some transactions were changed prior to transaction #" _
                + LastTrans.ToString + ".  Click 'Show all Unbudgeted Expenses' to view a full list of all transactions."
                ' The label grows by the same 52 pixels the grid is shifted down and shortened, so
                ' the grid's bottom edge stays in place.
                lblExplanation.Height = lblExplanation.Height + 52
                dgvLedger.Height = dgvLedger.Height - 52
                dgvLedger.Top = dgvLedger.Top + 52
            End If

            'scenario 3: changes to budget since last reconciliation were made in transaction and nowhere else. 
        ElseIf Math.Round(NewUnbExp, 2) <> 0 Then
            pvtString = vbLf + vbLf + "** If New Unbudgeted Expenses is not 0, this means that some transactions were changed prior to transaction #" _
            + LastTrans.ToString + ".  Click 'Show all Unbudgeted Expenses' to view a full list of all transactions."
            lblExplanation.Height = lblExplanation.Height + 52
            dgvLedger.Height = dgvLedger.Height - 52
            dgvLedger.Top = dgvLedger.Top + 52
        End If

        'write explanatory text 2
        lblExplanation.Text = "The table below shows unbudgeted expenses posted since the last reconciliation" _
        & " (after transaction #" & LastTrans.ToString & ")." & pvtString

        'explanatory tooltips
        Tips.SetToolTip(lblNew, "To zero out New Unbudgeted Expenses, double-click each expense " & vbCr & "listed below and change the category to a normal budget category.")
        Tips.AutomaticDelay = 300
        Tips.AutoPopDelay = 10000
    End Sub
    Private Sub ReconUnbExp_Activated(ByVal sender As System.Object, ByVal e As EventArgs) Handles MyBase.Activated
        ' This runs on every activation, so the summary-row styling is reapplied whenever the form
        ' regains focus.
        FormatTotals()
    End Sub
    Private Sub FormatTotals()
        Dim i As Integer, x As Integer

        'formatting
        If HistTable.Rows.Count > 0 Then
            If ShowingAll Then
                x = 3
            Else
                x = 1
            End If

            For i = x To 1 Step -1
                ' The last x rows are the summary rows: TOTAL alone, or TOTAL, Previous and New
                ' when ShowingAll. Their TrID text is painted in the background color so the
                ' synthetic IDs stay hidden.
                dgvLedger.Rows(dgvLedger.Rows.Count - i).DefaultCellStyle.Font = _
                New Font(dgvLedger.Font, FontStyle.Bold)
                dgvLedger.Rows(dgvLedger.Rows.Count - i).DefaultCellStyle.BackColor = Color.PowderBlue
                dgvLedger.Item("TrID", dgvLedger.Rows.Count - i).Style.ForeColor = Color.PowderBlue
            Next

            'deselect last row
            dgvLedger.CurrentCell = dgvLedger("TrExp", dgvLedger.Rows.Count - 1)
        End If

    End Sub
    Private Sub RefreshTable(ByVal Start As Integer)
        Dim CurrentRow As DataRow, TempExp As Decimal, MaxID As Integer

        ' This removes the "no expenses" TextBox left by an earlier call.
        dgvLedger.Controls.Clear()
        HistTable = CategoryExpenses(pblFreeCatID, Start, True)
        ' With no expenses, no TOTAL row is added, and FormatTotals skips styling because the row
        ' count is 0.
        If HistTable.Rows.Count <= 0 Then
            Dim TBox As New TextBox
            TBox.Location = New Point(50, 50)
            TBox.Size = New Size(470, 20)
            TBox.Text = "No Unbudgeted Expenses posted after transaction #" & LastTrans
            TBox.TextAlign = HorizontalAlignment.Center
            TBox.BackColor = Color.Gold
            TBox.Font = New Font("Arial", 12, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            TBox.ReadOnly = True
            dgvLedger.Controls.Add(TBox)
            Exit Sub
        End If

        SortedView = New DataView(HistTable)
        SortedView.Sort = "TID ASC"    'use dataview object to sort mem. table without changing underlying original

        'find highest ID index of HistTable. A value of at least 999990 puts the Total row
        'at bottom of Unbudgeted Expenses table
        If IsDBNull(HistTable.Compute("Max(TID)", "1=1")) Then
            MaxID = 0
        Else
            MaxID = HistTable.Compute("Max(TID)", "1=1")
        End If
        ' The floor of 999990 keeps the synthetic summary rows below every real transaction under
        ' the "TID ASC" sort. For example, a highest TID of 1200 gives the TOTAL row TID 999991,
        ' while a highest TID of 1000005 gives 1000006.
        MaxID = Math.Max(999990, MaxID)
        CurrentRow = HistTable.NewRow

        'ADD TOTAL:  Make sure that we save the total in a temporary variable so as to be able to compute
        'new unbudgeted expenses automatically, at the bottom of the table and in blue
        'Make sure that total, if no line items are posted, will be blank and looks like total neither 0 nor null
        'Insert a new row in the table that will contain the total
        CurrentRow("TID") = MaxID + 1
        CurrentRow("TDesc") = "TOTAL"
        If IsDBNull(HistTable.Compute("Sum(TExp)", "1=1")) Then
            TempExp = 0
        Else
            TempExp = HistTable.Compute("Sum(TExp)", "1=1")
        End If
        CurrentRow("TExp") = TempExp
        HistTable.Rows.Add(CurrentRow)

        If ShowingAll = True Then
            'show previous Unbudgeted Expenses on row below
            CurrentRow = HistTable.NewRow
            CurrentRow("TID") = MaxID + 2
            CurrentRow("TDesc") = "Previous Unbudgeted Expenses"
            ' Previous is shown negated, and New is -Previous minus the total. For example,
            ' Previous 40 and a total of -25 give rows of -40 and -15.
            CurrentRow("TExp") = (-PreviousUnbExp)
            HistTable.Rows.Add(CurrentRow)

            'show New Unbudgeted expenses on third row
            CurrentRow = HistTable.NewRow
            CurrentRow("TID") = MaxID + 3
            CurrentRow("TDesc") = "New Unbudgeted Expenses"
            CurrentRow("TExp") = ((-PreviousUnbExp) - TempExp)
            HistTable.Rows.Add(CurrentRow)
        End If

        'FILL DGVLEDGER OBJECT WITH HISTTABLE CONTENT
        dgvLedger.AutoGenerateColumns = False
        TrID.DataPropertyName = "TID"
        TrDate.DataPropertyName = "TDate"
        TrDesc.DataPropertyName = "TDesc"
        TrExp.DataPropertyName = "TExp"
        TrAccount.DataPropertyName = "TAct"
        dgvLedger.DataSource = SortedView
    End Sub
    Private Sub cbtShowAll_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cbtShowAll.Click
        'if not showingall, show only Unbudgeted expenses posted after last reconciliation.
        'if showingall, start table with first record in Ledger
        If Not ShowingAll Then
            ShowingAll = True
            HistTable.Clear()
            RefreshTable(0)
            FormatTotals()
            cbtShowAll.Text = "Show only new Unbudgeted Expenses"
        Else
            ShowingAll = False
            HistTable.Clear()
            RefreshTable(LastTrans)
            FormatTotals()
            cbtShowAll.Text = "Show all Unbudgeted Expenses"
        End If
    End Sub

    Private Sub dgvLedger_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvLedger.CellDoubleClick
        'makes it so that double-clicking on any cell other than totals
        'opens up a form to modify a previous transaction
        Dim NewForm As TransChange
        Dim dgvRow As Integer

        If HistTable.Rows.Count > 0 Then
            If dgvLedger.CurrentCell.ColumnIndex >= 0 _
            And dgvLedger.CurrentCell.ColumnIndex <= dgvLedger.Item("TrAccount", 0).ColumnIndex _
            And dgvLedger.CurrentCell.RowIndex < dgvLedger.Rows.Count - If(ShowingAll, 3, 1) Then

                ' The row's TID is the transaction number passed to TransChange.
                dgvRow = dgvLedger.Item("TrID", dgvLedger.CurrentCell.RowIndex).Value
                NewForm = New TransChange
                NewForm.GetInput(dgvRow)
                NewForm.ShowDialog()
                NewForm.Dispose()

            End If
        End If
    End Sub

End Class
