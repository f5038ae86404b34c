' Shows, for every active income category, how much of its allotment is still to be budgeted
' between now and the end of its current period, with a totals row at the bottom. On load,
' RefreshTable reads the categories, prorates each allotment by periodicity against the upcoming
' Sunday, fills TBBTable and binds it to the grid. HighlightTotals then styles the last row and
' attaches per-row tooltips, and it runs whenever the form is activated. Double-clicking a
' category row opens the category editor and, if changes are accepted, rebuilds the table and
' reapplies the highlighting.
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports System.Drawing

Public Class ReconTBB

    ''' <summary>
    ''' Holds the computed rows, including the ID and Tip columns that the grid does not show;
    ''' HighlightTotals and the double-click handler read it by the same row index as the grid.
    ''' </summary>
    Private TBBTable As DataTable
    ''' <summary>
    ''' Created once from the grid font and reused on each highlight.
    ''' </summary>
    Private BoldFont As Font

    Private Sub ReconTBB_Load(ByVal sender As System.Object, _
         ByVal e As System.EventArgs) Handles Me.Load
        RefreshTable()

    End Sub

    Private Sub ReconTBB_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        HighlightTotals()

    End Sub

    Private Sub RefreshTable()
        dgvRTBB.Controls.Clear()
        ' Rebuilt from scratch on each call, so a refresh replaces all rows rather than merging
        ' with old ones.
        TBBTable = New DataTable("TBBTB")

        TBBTable.Columns.Add("ID", Type.GetType("System.Single"))
        TBBTable.Columns.Add("Inc")
        TBBTable.Columns.Add("Per")
        TBBTable.Columns.Add("Allot", Type.GetType("System.Decimal"))
        TBBTable.Columns.Add("TBBud", Type.GetType("System.Decimal"))
        TBBTable.Columns.Add("Descr")
        TBBTable.Columns.Add("EndDt", Type.GetType("System.DateTime"))
        TBBTable.Columns.Add("Tip")

        ' Length of an equalized month, 30.4375 days; months are numbered by dividing the day of
        ' year by this, not by calendar months.
        Dim WK As Single = 365.25 / 12
        Dim PeriodDescr As String
        Dim PeriodEnd As Date
        Dim CalcTime As Single
        Dim DaysIntoPeriod As Single
        Dim M As Integer
        Dim TBBDate As Date
        Dim TBBCommand As OleDbCommand
        Dim TBBReader As OleDbDataReader
        Dim TBBRow As DataRow
        Dim Periodicity As String
        Dim BiWeeklyPre As Single
        Dim BiWeekPeriod As String
        Dim ToolTip As String
        Dim TBBAmount As Decimal

        'Focus EndDate on upcoming Sunday to accommodate daily income allotment
        TBBDate = Today.AddDays(7 - Weekday(Today, FirstDayOfWeek.Monday))
        ' Equalized month containing the Sunday, e.g. day 45 gives 45 / 30.4375 = 1.48, so M = 2;
        ' capped at 12 because day 366 would give 13.
        M = Math.Ceiling(TBBDate.DayOfYear / WK)
        M = Math.Min(M, 12)
        ' Days left in that month: for day 45, 2 x 30.4375 - 45 = 15.875; floored at 0 for the
        ' capped day 366.
        CalcTime = Math.Max(M * WK - TBBDate.DayOfYear, 0)

        TBBCommand = New OleDbCommand("SELECT CatInc_ID, Name, Per_Allotment, Periodicity, Per_Start FROM Categories " & _
                                    "WHERE Type = 'Income' AND IsArchived = False ORDER BY List_Position", pblConnectionObject)
        pblConnectionObject.Open()
        ' CloseConnection makes the reader's Close after the loop also close the shared
        ' connection.
        TBBReader = TBBCommand.ExecuteReader(CommandBehavior.CloseConnection)

        Do While TBBReader.Read

            'Calculate tbb amount, adjusting for weeks, months, etc.
            Periodicity = TBBReader.GetString(3)

            ' Daily and weekly income has nothing still to budget; its period ends on the Sunday
            ' itself.
            If Periodicity = "Daily" Then
                TBBAmount = 0
                PeriodEnd = TBBDate
                PeriodDescr = "Days # " & TBBDate.AddDays(-6).DayOfYear & "-" & TBBDate.DayOfYear
                ToolTip = "Daily income is actually allocated on a weekly basis." & vbLf & _
                        Format(TBBDate.AddDays(-6), "M/d/yyyy") & "  <---->  " & Format(TBBDate, "M/d/yyyy")

            ElseIf Periodicity = "Weekly" Then
                TBBAmount = 0
                PeriodEnd = TBBDate
                PeriodDescr = "Week # " & Math.Floor(TBBDate.DayOfYear / 7)
                ToolTip = Format(TBBDate.AddDays(-6), "M/d/yyyy") & "  <---->  " & Format(TBBDate, "M/d/yyyy")

            ElseIf Periodicity = "Biweekly" Then
                'set tbb for this biweekly pay cycle
                If Math.Floor(TBBDate.Subtract(TBBReader.GetDateTime(4)).Days() / 7) Mod 2 = 0 Then
                    ' Whole weeks from Per_Start to the Sunday pick the half of the cycle: an even
                    ' count, e.g. 14 days = 2 weeks, leaves one week to run, while an odd count,
                    ' e.g. 21 days, leaves none.
                    BiWeeklyPre = 7
                Else : BiWeeklyPre = 0
                End If
                'set tbb for this biweekly pay cycle & next pay cycle if necessary
                TBBAmount = TBBReader.GetValue(2) * (BiWeeklyPre / 14)
                ' With a week left, half the allotment is budgeted and the period ends 7 days
                ' after the Sunday; otherwise nothing is budgeted and it ends on the Sunday.
                PeriodEnd = TBBDate.AddDays(BiWeeklyPre)
                PeriodDescr = "Period # " & Math.Floor(TBBDate.DayOfYear / 14)
                ToolTip = Format(PeriodEnd.AddDays(-13), "M/d/yyyy") & "  <---->  " & Format(PeriodEnd, "M/d/yyyy")

            ElseIf Periodicity = "Semi-monthly" Then
                'Figure out split days based on a week-based month & Divide month into 2 halves
                If CalcTime >= WK / 2 Then
                    ' In the first half only the days left in that half count: with CalcTime
                    ' 15.875 and a half of 15.21875, 0.65625 days remain, about 4.3% of the
                    ' allotment.
                    DaysIntoPeriod = CalcTime - WK / 2
                    BiWeekPeriod = "1st half"
                Else
                    DaysIntoPeriod = CalcTime
                    BiWeekPeriod = "2nd half"
                End If
                ' The prorated end date can carry a fractional day, and the tooltip start is
                ' computed one half-month back from it.
                TBBAmount = TBBReader.GetValue(2) * (DaysIntoPeriod / (WK / 2))
                PeriodEnd = TBBDate.AddDays(DaysIntoPeriod)
                PeriodDescr = BiWeekPeriod & " - " & MonthName(M, True)
                ToolTip = "Period based on upcoming Sunday" & vbLf & _
                          Format(TBBDate.AddDays(DaysIntoPeriod - WK / 2 + 1), "M/d/yyyy") & "  <---->  " & _
                          Format(TBBDate.AddDays(DaysIntoPeriod), "M/d/yyyy") & vbLf & _
                          "May not match month exactly," & vbLf & "because 3D budget equalizes months."

            ElseIf Periodicity = "Monthly" Then
                ' Prorates by the share of the equalized month left: 15.875 / 30.4375 gives about
                ' 52% of the allotment.
                TBBAmount = TBBReader.GetValue(2) * (CalcTime / WK)
                PeriodEnd = TBBDate.AddDays(CalcTime)
                PeriodDescr = "Month:  " & MonthName(M, True)
                ToolTip = "Period based on upcoming Sunday" & vbLf & _
                          Format(TBBDate.AddDays(CalcTime - WK + 1), "M/d/yyyy") & "  <---->  " & _
                          Format(TBBDate.AddDays(CalcTime), "M/d/yyyy") & vbLf & _
                          "May not match month exactly," & vbLf & "because 3D budget equalizes months."

            ElseIf Periodicity = "Yearly" Then
                ' Days left until 31 December over an average year length; on 31 December itself
                ' this is 0.
                TBBAmount = TBBReader.GetValue(2) * ((DateSerial(TBBDate.Year(), 12, 31).DayOfYear - TBBDate.DayOfYear) / 365.25)
                PeriodEnd = DateSerial(TBBDate.Year(), 12, 31)
                PeriodDescr = "Year " & TBBDate.Year()
                ToolTip = "Period based on upcoming Sunday" & vbLf & Format(DateSerial(TBBDate.Year(), 1, 1), "M/d/yyyy") & _
                          "  <---->  " & Format(DateSerial(TBBDate.Year(), 12, 31), "M/d/yyyy")
            End If

            TBBRow = TBBTable.NewRow()
            TBBRow.Item("ID") = TBBReader.GetValue(0)
            TBBRow.Item("Inc") = TBBReader.GetString(1)
            TBBRow.Item("Per") = TBBReader.GetString(3)
            TBBRow.Item("Allot") = TBBReader.GetValue(2)
            TBBRow.Item("TBBud") = TBBAmount
            TBBRow.Item("Descr") = PeriodDescr
            TBBRow.Item("EndDt") = PeriodEnd
            TBBRow.Item("Tip") = ToolTip

            TBBTable.Rows.Add(TBBRow)
        Loop
        TBBReader.Close()


        'add a row of totals, defined within functions
        TBBRow = TBBTable.NewRow()
        TBBRow.Item("Inc") = "TOTAL"
        ' Sums TBBud over rows whose period end is after the minimum date; the totals row is added
        ' only after this, so it never counts itself, and it leaves ID, EndDt and Tip empty.
        TBBRow.Item("TBBud") = TBBTable.Compute("SUM(TBBud)", "EndDt > #1/1/0001#")
        TBBTable.Rows.Add(TBBRow)

        'bind grid and columns to population table
        dgvRTBB.AutoGenerateColumns = False
        ' Only designer columns are bound, so ID and Tip stay in the table without showing in the
        ' grid.
        colIncome.DataPropertyName = "Inc"
        colPeriodicity.DataPropertyName = "Per"
        colPerAllotment.DataPropertyName = "Allot"
        colTBBudg.DataPropertyName = "TBBud"
        colPeriodDescr.DataPropertyName = "Descr"
        colPeriodEnd.DataPropertyName = "EndDt"
        dgvRTBB.DataSource = TBBTable

    End Sub

    Private Sub HighlightTotals()
        'highlight totals row
        If BoldFont Is Nothing Then BoldFont = New Font(dgvRTBB.Font, FontStyle.Bold)
        ' The last grid row is taken to be the totals row added by RefreshTable.
        dgvRTBB.Rows(dgvRTBB.Rows.Count - 1).DefaultCellStyle.Font = BoldFont
        dgvRTBB.Rows(dgvRTBB.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightGray
        ' Row 0 always exists because the totals row is added even when no categories are
        ' returned.
        dgvRTBB.CurrentCell = dgvRTBB("colTBBudg", 0)

        ' Stops before the last row so the totals row, whose Tip is null, gets no tooltip; the
        ' table index is used directly as the grid row index.
        For Counter As Integer = 0 To TBBTable.Rows.Count - 2
            If Not TBBTable.Rows(Counter).Item("Tip") Is DBNull.Value AndAlso _
              TBBTable.Rows(Counter).Item("Tip") <> "" Then _
              dgvRTBB("colPeriodDescr", Counter).ToolTipText = TBBTable.Rows(Counter).Item("Tip")
        Next
    End Sub

    Private Sub dgvRTBB_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvRTBB.CellDoubleClick
        ' Acts only for cells up to the period-end column and never for the totals row, which has
        ' no ID to edit.
        If dgvRTBB.CurrentCell.ColumnIndex >= 0 And dgvRTBB.CurrentCell.ColumnIndex <= dgvRTBB("colPeriodEnd", 0).ColumnIndex And _
            dgvRTBB.CurrentCell.RowIndex < dgvRTBB.Rows.Count - 1 Then

            ' The category ID, stored as Single, is converted to Integer for the editor.
            Dim strIncCatName As Integer = TBBTable.Rows(dgvRTBB.CurrentCell.RowIndex).Item("ID")
            Using ctgChangeForm As New CategChange
            'Enter over field to change category info
            ctgChangeForm.GetInput(strIncCatName, "Allotment")
            ' The Using block disposes the modal editor after its result is read.
            ctgChangeForm.ShowDialog()

            If ctgChangeForm.DialogResult = Windows.Forms.DialogResult.OK Then
                ' Refreshing binds a new table, so highlighting and tooltips are applied again to
                ' the new rows.
                RefreshTable()
                HighlightTotals()
                MsgBox("This screen has been refreshed to reflect your changes, but note that you will need to manually refresh the Reconciliation screens to see the effect of these changes on the full reconciliation" & vbLf & vbLf & "To do this, return to the main Reconciliation screen and click 'Refresh'.", MsgBoxStyle.Information, "Screen Refreshed")
            End If
            End Using
        End If

    End Sub
End Class
