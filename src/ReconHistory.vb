' Shows the stored reconciliation history in a grid and can copy it to the clipboard as
' tab-separated text. On load, every row of the Reconciliations table is read through the shared
' connection into an in-memory DataTable, which is bound to the grid and whose column names are
' mapped onto the designer's table style. The grid's mouse handlers share the Selecting flag so
' that pressing on a cell and dragging selects each row the pointer crosses. The toolbar's copy
' button builds its text from the same DataTable, so it relies on Load having filled it.
Option Strict On
Imports System.Data.OleDb

Public Class ReconHistory

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Dim Selecting As Boolean
    ''' <summary>
    ''' Filled once in Load and read by CopyLedger, which addresses its columns by position, so
    ''' their order matters.
    ''' </summary>
    Dim HistTable As DataTable

    Private Sub ReconHistory_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Initialize the datatable here due to tablestyle/column mismatch problems when defined in Designer

        HistTable = New DataTable("HistTB")
        ' Dt sits at index 0 and LTrans at index 1, and every later column is decimal; CopyLedger
        ' formats every index from 2 upward as a number, so a new column must keep that split.
        HistTable.Columns.Add("Dt", Type.GetType("System.DateTime"))
        HistTable.Columns.Add("LTrans", Type.GetType("System.Single"))
        HistTable.Columns.Add("Check", Type.GetType("System.Decimal"))
        HistTable.Columns.Add("Cash", Type.GetType("System.Decimal"))
        HistTable.Columns.Add("Receivables", Type.GetType("System.Decimal"))
        HistTable.Columns.Add("Credit", Type.GetType("System.Decimal"))
        HistTable.Columns.Add("Current", Type.GetType("System.Decimal"))
        HistTable.Columns.Add("BAvail", Type.GetType("System.Decimal"))
        HistTable.Columns.Add("BUndist", Type.GetType("System.Decimal"))
        HistTable.Columns.Add("TBBudg", Type.GetType("System.Decimal"))
        HistTable.Columns.Add("Early", Type.GetType("System.Decimal"))
        HistTable.Columns.Add("Free", Type.GetType("System.Decimal"))
        HistTable.Columns.Add("Change", Type.GetType("System.Decimal"))
        HistTable.Columns.Add("Missed", Type.GetType("System.Decimal"))
        HistTable.Columns.Add("NewUExp", Type.GetType("System.Decimal"))
        HistTable.Columns.Add("NewUInc", Type.GetType("System.Decimal"))
        ' LastTransID is selected last (ordinal 15) but lands in table column 1; the reader is
        ' read by ordinal, so the SELECT list and the GetValue indexes below must change together.
        Dim qryGetRHistory As New OleDbCommand("SELECT ReconDate, CheckingBal, CashBal, ReceivBal, CreditBal, CurrentAssets, BudgetedAvail, BudgetedUndistr, TBBudgeted, EarlyIncome, FreeAssets, FAChange, MissedExp, NewUnbudgetedCred, NewUnbudgetedInc, LastTransID FROM Reconciliations ORDER BY Recon_ID", pblConnectionObject)
        pblConnectionObject.Open()
        ' With CloseConnection, the reader's Close also closes pblConnectionObject, so the shared
        ' connection is left closed for its next Open.
        Dim datRHistory As OleDbDataReader = qryGetRHistory.ExecuteReader(CommandBehavior.CloseConnection)
        While datRHistory.Read
            Dim htRow As DataRow
            htRow = HistTable.NewRow()
            ' GetDateTime needs a non-null ReconDate, while GetValue lets a DBNull through into
            ' the row, where CopyLedger writes it as an empty cell.
            htRow.Item("Dt") = datRHistory.GetDateTime(0)
            htRow.Item("Check") = datRHistory.GetValue(1)
            htRow.Item("Cash") = datRHistory.GetValue(2)
            htRow.Item("Receivables") = datRHistory.GetValue(3)
            htRow.Item("Credit") = datRHistory.GetValue(4)
            htRow.Item("Current") = datRHistory.GetValue(5)
            htRow.Item("BAvail") = datRHistory.GetValue(6)
            htRow.Item("BUndist") = datRHistory.GetValue(7)
            htRow.Item("TBBudg") = datRHistory.GetValue(8)
            htRow.Item("Early") = datRHistory.GetValue(9)
            htRow.Item("Free") = datRHistory.GetValue(10)
            htRow.Item("Change") = datRHistory.GetValue(11)
            htRow.Item("Missed") = datRHistory.GetValue(12)
            htRow.Item("NewUExp") = datRHistory.GetValue(13)
            htRow.Item("NewUInc") = datRHistory.GetValue(14)
            htRow.Item("LTrans") = datRHistory.GetValue(15)
            HistTable.Rows.Add(htRow)
        End While
        datRHistory.Close()
        dgrRHistory.DataSource = HistTable
        ' The style applies only while "HistTB" matches the DataTable's name, and each column
        ' style applies only while its MappingName matches a column name added above.
        dgrRHistoryTblStyle.MappingName = "HistTB"
        colDate.MappingName = "Dt"
        colChecking.MappingName = "Check"
        colCash.MappingName = "Cash"
        colReceivables.MappingName = "Receivables"
        colCredit.MappingName = "Credit"
        colCurrentAssets.MappingName = "Current"
        colBdgAvailable.MappingName = "BAvail"
        colBdgUndistributedInc.MappingName = "BUndist"
        colTBBudgeted.MappingName = "TBBudg"
        colEarlyInc.MappingName = "Early"
        colFree.MappingName = "Free"
        colFAChange.MappingName = "Change"
        colMissed.MappingName = "Missed"
        colNewUnbudgetedExp.MappingName = "NewUExp"
        colNewUnbudgetedInc.MappingName = "NewUInc"
        colLastTrans.MappingName = "LTrans"
    End Sub

    Private Sub tsToolstrip_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsToolstrip.ItemClicked
        ' The button is chosen by its position in the toolstrip, so reordering the items changes
        ' which one copies.
        Dim tbButton As Integer = tsToolstrip.Items.IndexOf(e.ClickedItem)
        Select Case tbButton
            Case 1
                CopyLedger()
        End Select
    End Sub

#Region "DataGrid Special Selections"

    Private Sub dgrrhistory_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgrRHistory.MouseDown
        Dim info As DataGrid.HitTestInfo
        info = dgrRHistory.HitTest(e.X, e.Y)
        ' Only a press on a cell starts a drag-selection; presses on headers or empty space leave
        ' Selecting False.
        If info.Type = DataGrid.HitTestType.Cell Then
            dgrRHistory.Select(info.Row)
            Selecting = True
        End If
    End Sub

    Private Sub dgrrhistory_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgrRHistory.MouseUp
        ' Clearing the flag keeps plain mouse movement from selecting rows.
        Selecting = False
    End Sub

    Private Sub dgrrhistory_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgrRHistory.MouseMove
        If Selecting Then
            Dim info As DataGrid.HitTestInfo
            info = dgrRHistory.HitTest(e.X, e.Y)
            ' While dragging, the pointer may pass over non-cell areas; those moves are ignored
            ' and the drag carries on.
            If info.Type = DataGrid.HitTestType.Cell Then
                dgrRHistory.Select(info.Row)
            End If
        End If
    End Sub

#End Region

    Private Sub CopyLedger()
        'Purpose: Copy ledger to clip for pasting into another program such as Notepad or Excel(if properly formatted)
        Dim i As Integer
        Dim PasteText As String
        Dim PasteCell As String
        Dim FirstColumn As Integer = 0
        ' The header loop takes GridColumnStyles(i) for each table column i, so the table style
        ' must hold at least as many column styles as the table has columns, in the same order.
        Dim LastColumn As Integer = HistTable.Columns.Count
        Dim drwCurrentRow As DataRow

        For i = FirstColumn To (LastColumn - 1)
            If i <> FirstColumn Then
                PasteText = PasteText & ControlChars.Tab
            End If
            ' A blank header still gets its tab, so later headers stay aligned with their data
            ' columns.
            If dgrRHistory.TableStyles(0).GridColumnStyles(i).HeaderText = "" Then
                PasteCell = ""
            Else
                PasteCell = CType(dgrRHistory.TableStyles(0).GridColumnStyles(i).HeaderText, String)
            End If
            PasteText = PasteText & PasteCell
        Next
        For Each drwCurrentRow In HistTable.Rows
            ' This puts each data row on its own line after the header line; the break is skipped
            ' only while the text is still empty, as when every header is blank.
            If PasteText <> "" Then
                ' Rows are separated by CrLf.
                PasteText = PasteText & ControlChars.CrLf
            End If
            For i = FirstColumn To (LastColumn - 1)
                If i <> FirstColumn Then
                    PasteText = PasteText & ControlChars.Tab
                End If
                If drwCurrentRow.Item(i) Is DBNull.Value Then
                    PasteCell = ""
                Else
                    Select Case i
                        ' From index 2 (Check) onward, "n" gives grouped digits with two decimals,
                        ' e.g. 1234.5 becomes "1,234.50" under a culture that groups with commas;
                        ' the date and LTrans use default string conversion.
                        Case Is >= 2
                            PasteCell = Format(CDec(drwCurrentRow.Item(i)), "n")
                        Case Else
                            PasteCell = CType(drwCurrentRow.Item(i), String)
                    End Select
                End If
                PasteText = PasteText & PasteCell
            Next
        Next
        ' This one-argument call places the text as plain data that other programs can paste.
        Clipboard.SetDataObject(PasteText)
    End Sub


End Class
