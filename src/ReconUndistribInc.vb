' Builds a date-by-date comparison of summed income allotments against summed expense allotments
' and shows it in a grid. On load, it reads per-date sums for each type into one table, merges
' rows that share a date, computes a running balance, and appends a totals row. Activation styles
' that totals row. Clicking an earlier row opens a transaction ledger starting at that row's date.
' All three handlers read the shared sorted view, so the load handler must have run before the
' other two.
Imports System.Data.OleDb

Public Class ReconUndistribInc

    Private SortedView As DataView

    Private Sub ReconUndistribInc_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Declare variables.
        Dim cmdBvDInc, cmdBvDExp As OleDbCommand
        Dim rdr As OleDbDataReader
        Dim rowTmp As DataRow
        Dim BvDTable As New DataTable("BvDTB")
        BvDTable.Columns.Add("Dt", Type.GetType("System.DateTime"))
        BvDTable.Columns.Add("Bud", Type.GetType("System.Decimal"))
        BvDTable.Columns.Add("Dist", Type.GetType("System.Decimal"))
        BvDTable.Columns.Add("Bal", Type.GetType("System.Decimal"))
        Dim decBud, decDist, decInd As Decimal
        Dim dvRowTmp As DataRowView
        Dim decBudTot, decDistTot As Decimal
        Dim datTmp As Date

        'Open database connection.
        pblConnectionObject.Open()

        'Create Income table.
        cmdBvDInc = New OleDbCommand("SELECT AlDate, SUM(Amount) FROM Allotments INNER JOIN Categories ON " & _
            "Allotments.CatInc_ID = Categories.CatInc_ID WHERE Type = 'Income' GROUP BY AlDate ORDER BY " & _
            "AlDate", pblConnectionObject)
        rdr = cmdBvDInc.ExecuteReader

        While rdr.Read
            ' Dates whose sum is zero are skipped, so a date can appear with only an income row or
            ' only an expense row.
            If rdr.GetValue(1) <> 0 Then
                rowTmp = BvDTable.NewRow
                rowTmp("Dt") = rdr.GetDateTime(0)
                rowTmp("Bud") = rdr.GetValue(1)
                BvDTable.Rows.Add(rowTmp)
            End If
        End While

        'Close reader.
        rdr.Close()

        'Create Expense table.
        cmdBvDExp = New OleDbCommand("SELECT AlDate, SUM(Amount) FROM Allotments INNER JOIN Categories ON " & _
            "Allotments.CatInc_ID = Categories.CatInc_ID WHERE Type = 'Expense' GROUP BY AlDate ORDER BY " & _
            "AlDate", pblConnectionObject)
        rdr = cmdBvDExp.ExecuteReader

        While rdr.Read
            If rdr.GetValue(1) <> 0 Then
                rowTmp = BvDTable.NewRow
                rowTmp("Dt") = rdr.GetDateTime(0)
                rowTmp("Dist") = rdr.GetValue(1)
                BvDTable.Rows.Add(rowTmp)
            End If
        End While

        'Close reader.
        rdr.Close()

        'Close database connection.
        pblConnectionObject.Close()

        SortedView = New DataView(BvDTable)
        ' Sorting by date puts rows that share a date next to each other, which the grouping loop
        ' below depends on.
        SortedView.Sort = "Dt, Bud DESC"

        'Group all rows of the same date.
        Dim j As Integer
        If SortedView.Count > 1 Then
            For j = 1 To SortedView.Count - 1
                ' Deleting rows shrinks Count while the loop bound stays fixed, so this guard
                ' stops the loop from indexing past the end.
                If j > SortedView.Count - 1 Then Exit For
                ' The two rows are merged into the earlier one. For example, income 500 and
                ' expense 200 on the same date become one row with Bud 500 and Dist 200. The later
                ' row is then deleted, and j is decremented so the row that slides into position j
                ' is compared with the same predecessor.
                If SortedView(j).Item("Dt") = SortedView(j - 1).Item("Dt") Then
                    If SortedView(j - 1).Item("Bud") Is DBNull.Value Then decBud = 0 _
                    Else decBud = CDec(SortedView(j - 1).Item("Bud"))
                    If SortedView(j).Item("Bud") Is DBNull.Value Then decBud = decBud _
                    Else decBud = decBud + SortedView(j).Item("Bud")
                    If SortedView(j - 1).Item("Dist") Is DBNull.Value Then decDist = 0 _
                    Else decDist = CDec(SortedView(j - 1).Item("Dist"))
                    If SortedView(j).Item("Dist") Is DBNull.Value Then decDist = decDist _
                    Else decDist = decDist + SortedView(j).Item("Dist")
                    SortedView(j - 1).Item("Bud") = decBud
                    SortedView(j - 1).Item("Dist") = decDist
                    SortedView.Delete(j)
                    j = j - 1
                End If
            Next
            ' After merging, Bud values have changed, so the view is re-sorted by date alone.
            SortedView.Sort = "Dt"
        End If

        'Calculate balance.
        decInd = 0
        ' datTmp ends up holding the last row's date. If there are no rows, it stays today, so the
        ' totals row is dated tomorrow.
        datTmp = Today

        For Each dvRowTmp In SortedView
            If dvRowTmp.Item("Bud") Is DBNull.Value Then decBud = 0 _
            Else decBud = CDec(dvRowTmp.Item("Bud"))
            If dvRowTmp.Item("Dist") Is DBNull.Value Then decDist = 0 _
            Else decDist = CDec(dvRowTmp.Item("Dist"))
            datTmp = dvRowTmp.Item("Dt")
            ' The running balance is income minus expense carried forward. For example, 500 and
            ' 200 give 300, and a following row with Dist 100 gives 200.
            decInd = decInd + decBud - decDist
            dvRowTmp.Item("Bal") = decInd
        Next

        'Create totals.
        If BvDTable.Compute("Sum(Bud)", "Dt>#1/1/0001#") Is DBNull.Value Then decBudTot = 0 _
        Else decBudTot = BvDTable.Compute("Sum(Bud)", "Dt>#1/1/0001#")
        If BvDTable.Compute("Sum(Dist)", "Dt>#1/1/0001#") Is DBNull.Value Then decDistTot = 0 _
        Else decDistTot = BvDTable.Compute("Sum(dist)", "Dt>#1/1/0001#")

        rowTmp = BvDTable.NewRow
        ' Dating the totals row one day after the last entry makes it sort to the bottom of the
        ' view.
        rowTmp("Dt") = datTmp.AddDays(1)
        rowTmp("Bud") = decBudTot
        rowTmp("Dist") = decDistTot
        rowTmp("Bal") = decInd
        BvDTable.Rows.Add(rowTmp)

        ' Only the designer columns are shown, each bound to a table column by name.
        dgvBvDInc.AutoGenerateColumns = False

        colDate.DataPropertyName = "Dt"
        colBudgeted.DataPropertyName = "Bud"
        colDistributed.DataPropertyName = "Dist"
        colBalance.DataPropertyName = "Bal"
        dgvBvDInc.DataSource = SortedView
    End Sub

    Private Sub ReconUndistribInc_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        'Format bottom line.
        dgvBvDInc.Rows(dgvBvDInc.Rows.Count - 1).DefaultCellStyle.Font = _
            New Font(dgvBvDInc.Font, FontStyle.Bold)
        dgvBvDInc.Rows(dgvBvDInc.Rows.Count - 1).DefaultCellStyle.BackColor = Color.PowderBlue
        dgvBvDInc("colDate", dgvBvDInc.Rows.Count - 1).Style.ForeColor = Color.PowderBlue

        dgvBvDInc.CurrentCell = dgvBvDInc("colBalance", dgvBvDInc.Rows.Count - 1)


    End Sub

    Private Sub dgvBvDInc_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvBvDInc.CellContentClick
        Dim frmTmp As TransLedger
        Dim datDate As Date


        If SortedView.Count > 0 Then
            ' The header row (-1) and the totals row (last) are excluded, so only real dated rows
            ' open the ledger.
            If (e.ColumnIndex >= 0) And _
            (e.ColumnIndex <= dgvBvDInc("colBalance", 0).ColumnIndex) And _
            (e.RowIndex >= 0 And e.RowIndex < (dgvBvDInc.Rows.Count - 1)) Then

                'Get date from line.
                datDate = CDate(SortedView(e.RowIndex).Item("Dt"))

                'Set parameters.
                pblTransFrom = 0
                pblTransTo = 0
                pblDateFrom = datDate
                pblDateTo = #12:00:00 AM#
                pblDesc = ""
                pblAmtFrom = 0
                pblAmtTo = 0
                pblTrck = ""
                pblTransAcct = 0
                pblTransAcctNm = ""
                pblTransType = ""
                pblAllot = True

                frmTmp = New TransLedger

                'Hide "Search" button on toolstrip.
                frmTmp.tsToolstrip.Items("tsbSearch").Visible = False

                'Show form.
                frmTmp.MdiParent = ActiveForm
                frmTmp.Show()

            End If
        End If
    End Sub

End Class
