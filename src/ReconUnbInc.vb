Imports System.Data.OleDb

Public Class ReconUnbInc
    Dim HistTable As DataTable
    Dim SortedView As DataView
    Dim Tips As New ToolTip
    Dim NewUnbInc As Decimal
    Dim ToBeBudg As Decimal
    Dim EarlyIncome As Decimal
    Dim PreviousUnbInc As Decimal
    Dim LastLeftToBudg As Decimal
    Dim LastDate As Date = #1/1/1900#
    Dim ShowingAll As Boolean
    Dim LastTrans
    ''' <summary>
    ''' This must be called before the form loads, since Load displays and compares NewUnbInc.
    ''' TBBudg and EarlyInc are the amounts ReconMain subtracted in New Unbudgeted Income.
    ''' </summary>
    Friend Sub GetInput(ByVal UnbInc As Decimal, ByVal TBBudg As Decimal, ByVal EarlyInc As Decimal)
        NewUnbInc = UnbInc
        ToBeBudg = TBBudg
        EarlyIncome = EarlyInc
    End Sub
    Private Sub ReconUnbInc_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim pvtString As String
        Dim CM As OleDbCommand
        Dim RD As OleDbDataReader
        Dim PrevUnbInc As Object

        lblNew.Text = Format(NewUnbInc, "c")

        'find identity, date and income left to be budgeted (to-be-budgeted plus early income) of last reconciliation
        LastTrans = 0
        pblConnectionObject.Open()
        CM = New OleDbCommand("SELECT TOP 1 LastTransID, ReconDate, TBBudgeted, EarlyIncome FROM Reconciliations ORDER BY Recon_ID DESC", pblConnectionObject)
        RD = CM.ExecuteReader
        If RD.Read Then
            LastTrans = RD.GetValue(0)
            LastDate = RD.GetDateTime(1)
            LastLeftToBudg = RD.GetValue(2) + RD.GetValue(3)
        End If
        RD.Close()

        CM = New OleDbCommand("SELECT SUM (NewUnbudgetedInc) FROM Reconciliations", pblConnectionObject)
        PrevUnbInc = CM.ExecuteScalar
        ' SUM over no rows returns DBNull rather than 0.
        If PrevUnbInc Is DBNull.Value Then
            PreviousUnbInc = 0
        Else
            PreviousUnbInc = PrevUnbInc
        End If
        pblConnectionObject.Close()

        'create and fill Unbudgeted Income table
        ShowingAll = False
        RefreshTable(LastTrans)

        'explanatory text: warn when the rows do not add up to New Unbudgeted Income
        pvtString = ""
        If Math.Round(NewUnbInc, 2) <> Math.Round(SortedView.Item(SortedView.Count - 1).Item("TExp"), 2) Then
            pvtString = vbLf + vbLf + "** The rows below do not add up to New Unbudgeted Income. This means that receipts or " _
            + "allotments were changed prior to transaction #" + LastTrans.ToString + " or to " + Format(LastDate, "d") _
            + ".  Click 'Show all Income Receipts and Allotments' to view the full calculation."
            lblExplanation.Height = lblExplanation.Height + 52
            dgvLedger.Height = dgvLedger.Height - 52
            dgvLedger.Top = dgvLedger.Top + 52
        End If

        lblExplanation.Text = "The table below shows income receipts posted since the last reconciliation (after transaction #" _
        & LastTrans.ToString & "), less the income allotted since then, as they make up New Unbudgeted Income." & pvtString

        'explanatory tooltips
        Tips.SetToolTip(lblNew, "To zero out New Unbudgeted Income, allot the income in the Budget Manager " & vbCr _
        & "or double-click each receipt listed below and allocate it to an income source.")
        Tips.AutomaticDelay = 300
        Tips.AutoPopDelay = 10000
    End Sub
    Private Sub ReconUnbInc_Activated(ByVal sender As System.Object, ByVal e As EventArgs) Handles MyBase.Activated
        FormatTotals()
    End Sub
    Private Sub FormatTotals()
        Dim i As Integer

        'the last five rows are the summary rows
        For i = 5 To 1 Step -1
            dgvLedger.Rows(dgvLedger.Rows.Count - i).DefaultCellStyle.Font = New Font(dgvLedger.Font, FontStyle.Bold)
            dgvLedger.Rows(dgvLedger.Rows.Count - i).DefaultCellStyle.BackColor = Color.PowderBlue
        Next

        'deselect last row
        dgvLedger.CurrentCell = dgvLedger("TrAmt", dgvLedger.Rows.Count - 1)
    End Sub
    Private Sub RefreshTable(ByVal Start As Integer)
        Dim CurrentRow As DataRow, TempInc As Decimal
        Dim CM As OleDbCommand, RD As OleDbDataReader

        'receipts to the special Income category, with signs turned as in the Income Receipt Ledger.
        'Ord keeps receipts first, then allotments, then the summary rows.
        HistTable = CategoryExpenses(pblIncomeCatID, Start, True)
        HistTable.Columns.Add("Ord", Type.GetType("System.Int32"))
        For Each CurrentRow In HistTable.Rows
            CurrentRow("TExp") = -CurrentRow("TExp")
            CurrentRow("Ord") = 0
        Next

        'income allotments: those tied to receipts after Start, and manual, automatic or archive ones
        'dated after the last reconciliation (all of them when showing all)
        pblConnectionObject.Open()
        CM = New OleDbCommand("SELECT AlDate, Allotments.Amount, Allotments.Trans_ID, Name FROM Allotments INNER JOIN Categories ON " _
        & "Allotments.CatInc_ID = Categories.CatInc_ID WHERE Type = 'Income' AND (Allotments.Trans_ID > @Start OR " _
        & "(Allotments.Trans_ID < 1000 AND AlDate > @LastDate))", pblConnectionObject)
        CM.Parameters.AddWithValue("@Start", Math.Max(Start, 1000)).OleDbType = OleDbType.Integer
        CM.Parameters.AddWithValue("@LastDate", If(ShowingAll, #1/1/1900#, LastDate)).OleDbType = OleDbType.Date
        RD = CM.ExecuteReader
        While RD.Read
            CurrentRow = HistTable.NewRow
            CurrentRow("TDate") = RD.GetDateTime(0)
            CurrentRow("TExp") = -RD.GetValue(1)
            Select Case CInt(RD.GetValue(2))
                Case 10
                    CurrentRow("TDesc") = "Budget Allocation (automatic): " & RD.GetString(3)
                Case 1
                    CurrentRow("TDesc") = "Budget Allocation (manual): " & RD.GetString(3)
                Case 5
                    CurrentRow("TDesc") = "Budget Allocation (archived balance): " & RD.GetString(3)
                Case Else
                    CurrentRow("TDesc") = "Allocation of receipt #" & RD.GetValue(2).ToString & ": " & RD.GetString(3)
            End Select
            CurrentRow("Ord") = 1
            HistTable.Rows.Add(CurrentRow)
        End While
        RD.Close()
        pblConnectionObject.Close()

        If IsDBNull(HistTable.Compute("Sum(TExp)", "1=1")) Then
            TempInc = 0
        Else
            TempInc = HistTable.Compute("Sum(TExp)", "1=1")
        End If

        'summary rows. Since the last reconciliation: TOTAL plus what that reconciliation left to be budgeted.
        'Showing all: TOTAL less the income counted by all earlier reconciliations, as ReconMain computes it.
        AddSummaryRow(2, "TOTAL", TempInc)
        If ShowingAll Then
            AddSummaryRow(3, "Previous Unbudgeted Income", -PreviousUnbInc)
            TempInc = TempInc - PreviousUnbInc
        Else
            AddSummaryRow(3, "Left to budget at last reconciliation", LastLeftToBudg)
            TempInc = TempInc + LastLeftToBudg
        End If
        AddSummaryRow(4, "Income to be budgeted this cycle", -ToBeBudg)
        AddSummaryRow(5, "Early Income", -EarlyIncome)
        AddSummaryRow(6, "New Unbudgeted Income", TempInc - ToBeBudg - EarlyIncome)

        SortedView = New DataView(HistTable)
        SortedView.Sort = "Ord, TID, TDate"

        'FILL DGVLEDGER OBJECT WITH HISTTABLE CONTENT
        'column names are set before the data source, since Mono binds the columns only when the source is set
        dgvLedger.AutoGenerateColumns = False
        TrID.DataPropertyName = "TID"
        TrDate.DataPropertyName = "TDate"
        TrDesc.DataPropertyName = "TDesc"
        TrAmt.DataPropertyName = "TExp"
        TrAccount.DataPropertyName = "TAct"
        dgvLedger.DataSource = SortedView
    End Sub
    Private Sub AddSummaryRow(ByVal Ord As Integer, ByVal Desc As String, ByVal Amount As Decimal)
        Dim CurrentRow As DataRow = HistTable.NewRow
        CurrentRow("Ord") = Ord
        CurrentRow("TDesc") = Desc
        CurrentRow("TExp") = Amount
        HistTable.Rows.Add(CurrentRow)
    End Sub
    Private Sub cbtShowAll_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cbtShowAll.Click
        'if not showingall, show only receipts and allotments since the last reconciliation.
        'if showingall, start table with first record in Ledger
        ShowingAll = Not ShowingAll
        HistTable.Clear()
        If ShowingAll Then
            RefreshTable(0)
            cbtShowAll.Text = "Show only new Income Receipts and Allotments"
        Else
            RefreshTable(LastTrans)
            cbtShowAll.Text = "Show all Income Receipts and Allotments"
        End If
        FormatTotals()
    End Sub

    Private Sub dgvLedger_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvLedger.CellDoubleClick
        'double-clicking a receipt opens it in TransChange; allotment and summary rows have no transaction number
        Dim NewForm As TransChange

        If e.RowIndex >= 0 AndAlso Not dgvLedger.Item("TrID", e.RowIndex).Value Is DBNull.Value Then
            NewForm = New TransChange
            NewForm.GetInput(dgvLedger.Item("TrID", e.RowIndex).Value)
            NewForm.ShowDialog()
            NewForm.Dispose()
        End If
    End Sub

End Class
