Imports System.Data.OleDb

Public Class CategoryLedger
    Dim SelectedCName As String
    Dim SelectedCat As Integer
    Dim SelCatType As String
    Dim HistTable As DataTable
    Dim SortedView As DataView
    Dim NeedResizeHandler As Boolean

    ''' <summary>
    ''' Must be called before the form loads, because Load and RefreshLedger read these fields.
    ''' </summary>
    Friend Sub GetInput(ByVal CName As String, ByVal CatNum As Integer, ByVal CatType As String)
        SelectedCName = CName
        SelectedCat = CatNum
        SelCatType = CatType
    End Sub

    Private Sub CategoryLedger_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'form is not opened via 'showdialog' so ensure it comes to focus on screen
        Me.BringToFront()

        Dim settings() As String
        settings = PublicRoutines.GetWinSettings("BL", PublicVariables.pblVersionName)
        Dim ws As String = settings(0)
        Dim x As String = settings(1)
        Dim y As String = settings(2)
        Dim w As String = settings(3)
        Dim h As String = settings(4)

        'Set form position on screen and resize columns if form size changed (due to screen size change)
        If x <> "" And y <> "" Then
            ' A saved position is applied only if it falls within the active form's size.
            If CInt(x) < ActiveForm.Width And CInt(y) < ActiveForm.Height Then
                Me.Location = New Point(x, y)

                'next line is to prevent problems during testing and is not designed to change values from newly opened dialog
                If (Me.Width <> CInt(w) Or Me.Height <> CInt(h)) Then
                    ' HistTable is not built until RefreshLedger runs at the end of Load.
                    ' NeedResizeHandler stays False while the size is set so the handler does not
                    ' touch a Nothing table. The handler removes itself after its first call.
                    AddHandler dgvLedger.Resize, AddressOf Me.dgvLedger_Resize
                    NeedResizeHandler = False
                    Me.Width = w
                    Me.Height = h
                    NeedResizeHandler = True
                End If
            End If
        End If

        'Set form window size on screen
        If ws <> "" Then
            Select Case ws
                Case "Normal"
                    Me.WindowState = FormWindowState.Normal
                Case "Maximized"
                    Me.WindowState = FormWindowState.Maximized
            End Select
        End If

        ' Hiding allocations is offered only for expense categories.
        If SelCatType = "Expense" Then
        Else
            tsbHide.Visible = False
        End If

        RefreshLedger(True)    'defaults to show all table items
    End Sub


    Private Sub dgvLedger_Resize(ByVal sender As Object, ByVal e As System.EventArgs)
        If NeedResizeHandler = True Then
            If HistTable.Rows.Count > 0 Then    ' this is to avoid an error when no rows present and a form resize occurs
                dgvLedger.CurrentCell = dgvLedger.Item("TrDate", SortedView.Count - 1)
            End If
        End If
        RemoveHandler dgvLedger.Resize, AddressOf Me.dgvLedger_Resize    'remove handler as no longer necessary
    End Sub


    ''' <summary>
    ''' Rebuilds the ledger from the database. FullLedger False leaves out allocations and the
    ''' balance column.
    ''' </summary>
    Private Sub RefreshLedger(ByVal FullLedger As Boolean)
        Me.Cursor = Cursors.WaitCursor()
        ' Removes the "no transactions" box that an earlier refresh may have added to the grid.
        dgvLedger.Controls.Clear()  'Ensure error message is removed if applicable 

        Dim IncludeRIDs As Boolean = True
        Select Case SelCatType
            Case "Expense", "Special"
                Me.Text = "Budget Category Ledger - " & SelectedCName
                If Not FullLedger Then
                    lblTitle.Text = "Budget Category Ledger (excluding allocations):  " & SelectedCName
                Else
                    lblTitle.Text = "Budget Category Ledger :  " & SelectedCName
                End If
                IncludeRIDs = True
            Case "Special Income"
                Me.Text = "Income Receipt Ledger"
                lblTitle.Text = "Income Receipts"
                ' Special income never gets allocations or a balance, whatever the caller asked
                ' for.
                FullLedger = False
                IncludeRIDs = False
            Case "Income Transactions"
                Me.Text = "Income Ledger - " & SelectedCName
                lblTitle.Text = "Manually Allocated Income Transactions :  " & SelectedCName
                IncludeRIDs = True
            Case "Income"
                Me.Text = "Income Ledger - " & SelectedCName
                lblTitle.Text = "Income Allocations :  " & SelectedCName
                IncludeRIDs = True
        End Select

        'create datatable
        HistTable = PublicRoutines.CategoryExpenses(SelectedCat, 0, IncludeRIDs)

        'add columns to table to hold allocations and balance values
        HistTable.Columns.Add("BAlloc", Type.GetType("System.Decimal"))
        HistTable.Columns.Add("Balance", Type.GetType("System.Decimal"))

        Dim rw As DataRow           'this row is not added until it has data in it

        If FullLedger = True Then
            'Add budget allocations
            PublicVariables.pblConnectionObject.Open()
            Dim my_AllocCmd As New OleDbCommand("SELECT AlDate, Amount, Allotments.Trans_ID, Description FROM " & _
                                             "Allotments LEFT OUTER JOIN Transactions ON Allotments.Trans_ID = Transactions.Trans_ID " & _
                                             "WHERE CatInc_ID = @CatIncID", PublicVariables.pblConnectionObject)
            my_AllocCmd.Parameters.AddWithValue("@CatIncID", SelectedCat).OleDbType = OleDbType.Integer
            Dim AlOleDbReader As OleDbDataReader = my_AllocCmd.ExecuteReader()
            While AlOleDbReader.Read
                ' For "Income Transactions", only allocations tied to a Trans_ID above 1000 are
                ' listed.
                If SelCatType <> "Income Transactions" Or AlOleDbReader.GetValue(2) > 1000 Then    'only include ability to allocate for special income
                    rw = HistTable.NewRow()                         'create new datarow
                    rw.Item("TDate") = AlOleDbReader.GetDateTime(0) 'add info to datarow
                    rw.Item("BAlloc") = AlOleDbReader.GetValue(1)
                    ' Trans_ID values 10, 1 and 5 mark allocation kinds, not transactions. Only
                    ' other IDs set TID, so allocation rows keep a DBNull TID, which the change
                    ' button and double-click use to skip them.
                    Select Case CInt(AlOleDbReader.GetValue(2))
                        Case 10
                            rw.Item("TDesc") = "Budget Allocation (automatic)"
                        Case 1
                            rw.Item("TDesc") = "Budget Allocation (manual)"
                        Case 5
                            rw.Item("TDesc") = "Budget Allocation (archived balance)"
                        Case Else
                            rw.Item("TDesc") = AlOleDbReader.GetString(3)   'actual transaction description
                            rw.Item("TID") = AlOleDbReader.GetValue(2)
                    End Select
                    HistTable.Rows.Add(rw)                          'add the new datarow to the datatable
                End If
            End While
        AlOleDbReader.Close()
        PublicVariables.pblConnectionObject.Close()
        End If

        ' Exits before DataSource is set, so the grid is not rebound to the new table.
        If HistTable.Rows.Count <= 0 Then
            Dim txt1 As New TextBox()
            txt1.Location = New System.Drawing.Point(200, 50)
            txt1.Size = New System.Drawing.Size(370, 20)
            txt1.Text = "Selected category has no transactions."
            txt1.TextAlign = HorizontalAlignment.Center
            txt1.BackColor = Color.Gold
            txt1.Font = New Font("Arial", 12, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            txt1.ReadOnly = True
            dgvLedger.Controls.Add(txt1)
            Me.Cursor = Cursors.Default()
            Exit Sub
        End If
        ' The grid binds to this view, so grid row indexes follow sort order, not table order.
        SortedView = New DataView(HistTable)                'creates version of table sorted by date
        ' The running balance below depends on this order: by date, then allocations before
        ' expenses on the same day (rows with no BAlloc sort last under DESC), then by transaction
        ' number.
        SortedView.Sort = "TDate, BAlloc DESC, TID ASC"    'sort view by date etc..

        'add values to the Balance column  (This has to be done after sort to ensure amounts are in chronological order)
        If FullLedger = True And SelCatType <> "Income Transactions" Then
            Dim DRV2 As DataRowView
            Dim Alloc As Object         'cannot use 'decimal' datatype until check for dbnull is done
            Dim Exp As Object
            Dim Bal As Decimal
            For Each DRV2 In SortedView
                Alloc = DRV2.Item("BAlloc")
                If Alloc Is DBNull.Value Then Alloc = 0
                Exp = DRV2.Item("TExp")
                If Exp Is DBNull.Value Then Exp = 0
                ' Allocations and expenses are simply added, so their signs must already differ.
                ' An allocation of 100 and then an expense stored as -30 give balances of 100 and
                ' then 70.
                Bal = Bal + CDec(Alloc) + CDec(Exp)
                DRV2.Item("Balance") = Bal
            Next DRV2
        End If

        'if this is income category then change expense sign for consitency with current actual usage of these columns
        If SelCatType = "Special Income" Then
            Dim DRV3 As DataRowView
            For Each DRV3 In SortedView
                ' The sign is flipped after the balance step. For this type no balance is computed
                ' anyway.
                If Not IsDBNull(DRV3.Item("TExp")) Then DRV3.Item("TExp") = DRV3.Item("TExp") * -1
            Next DRV3
        End If

        'Populate DataGridView table

        dgvLedger.AutoGenerateColumns = False   'This is so you can specify different datapropertyname entries

        'DataGridView fields come from this DataTable (SortedView) (which uses the above DataSource)

        'these use the sorted datatable (=SortedView)
        TrID.DataPropertyName = "TID"
        TrDate.DataPropertyName = "TDate"
        TrDesc.DataPropertyName = "TDesc"
        TrExp.DataPropertyName = "TExp"
        TrAccount.DataPropertyName = "TAct"
        BAlloc.DataPropertyName = "BAlloc"
        Balance.DataPropertyName = "Balance"
        dgvLedger.DataSource = SortedView       'populates datagridview with datagridview sourced from sorted dataview

        'Set current row (ensure at least one row is present
        dgvLedger.CurrentCell = dgvLedger.Item("TrID", SortedView.Count - 1) 'sets row selector to final line 

        Me.Cursor = Cursors.Default()
    End Sub

    Private Sub CategoryLedger_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Saved under "BL", the same key Load reads back.
        PublicRoutines.SaveWinSettings("BL", PublicVariables.pblVersionName, Me.WindowState.ToString, Me.Location.X.ToString, Me.Location.Y.ToString, Me.Width.ToString, Me.Height.ToString, "")
    End Sub

    Private Sub tsToolstrip_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsToolstrip.ItemClicked
        ' Buttons are matched by position, so reordering the toolstrip items changes which action
        ' runs.
        Select Case tsToolstrip.Items.IndexOf(e.ClickedItem)
            Case 0  'change transaction button clicked
                ' 0 is passed when nothing is selected or the row is an allocation.
                Dim TransID As Integer = 0  ' need to set it to avoid error in 'if' statement
                If Not dgvLedger.CurrentCell Is Nothing Then
                    If Not dgvLedger.Item("TrID", dgvLedger.CurrentCell.RowIndex).Value Is DBNull.Value Then
                        TransID = dgvLedger.Item("TrID", dgvLedger.CurrentCell.RowIndex).Value
                    End If
                End If
                PublicRoutines.ChangeTransaction(TransID)
            Case 1  'refresh ledger
                Dim FullLedger As Boolean = False
                If tsbHide.Checked = True Then
                    FullLedger = False
                Else
                    FullLedger = True
                End If
                HistTable.Clear()
                RefreshLedger(FullLedger)
            Case 2
                CopyLedger()
            Case 3 'hide allocations
                Dim FullLedger As Boolean = False
                ' Checked is read the opposite way from case 1. Keep both in step with when
                ' CheckOnClick toggles the button.
                If tsbHide.Checked = True Then
                    FullLedger = True
                Else
                    FullLedger = False
                End If
                HistTable.Clear()
                RefreshLedger(FullLedger)
        End Select
    End Sub

    Private Sub dgvLedger_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvLedger.CellDoubleClick
        'cancel double-click if no transactions or if on last two columns
        If HistTable.Rows.Count > 0 AndAlso ((dgvLedger.CurrentCell.ColumnIndex >= 0) And (dgvLedger.CurrentCell.ColumnIndex <= dgvLedger.Item("TrAccount", 0).ColumnIndex)) Then
            'cancel if this row is not a transaction (eg an allocation)
            If Not dgvLedger.Item("TrID", dgvLedger.CurrentCell.RowIndex).Value Is DBNull.Value Then
                'Check transaction modifiable and if so change state
                Dim transID As Integer = dgvLedger.Item("TrID", dgvLedger.CurrentCell.RowIndex).Value
                ' The ledger is not reloaded after the dialog closes; Refresh shows the changes.
                Dim TChange As New TransChange
                TChange.GetInput(transID)
                TChange.ShowDialog()
                TChange.Dispose()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds tab-separated text of every row in the sorted view, with a heading line first.
    ''' </summary>
    Private Sub CopyLedger()
        Dim s As String
        Dim c As Integer = 0    'column position counter
        Dim DRV2 As DataRowView
        'first copy column headings
        Dim sLine As String = TrID.HeaderText & ControlChars.Tab & _
            TrDate.HeaderText & ControlChars.Tab & _
            TrDesc.HeaderText & ControlChars.Tab & _
            TrExp.HeaderText & ControlChars.Tab & _
            TrAccount.HeaderText & ControlChars.Tab & _
            BAlloc.HeaderText & ControlChars.Tab & _
            Balance.HeaderText

        If Not SortedView Is Nothing Then
        For Each DRV2 In SortedView
            ' The heading line is never empty, so every data row is preceded by a CrLf.
            If sLine <> "" Then sLine &= ControlChars.CrLf
            ' Columns are read by table position, not grid order. Currency positions 3, 5 and 6
            ' assume TExp is fourth and that BAlloc and Balance, added last, land at 5 and 6. A
            ' different column set from CategoryExpenses would shift them.
            For c = 0 To SortedView.Table.Columns.Count - 1
                If c <> 0 Then sLine &= ControlChars.Tab
                If DRV2.Item(c) Is DBNull.Value Then
                    s = ""
                Else
                    Select Case c
                        Case 3, 5, 6
                            s = Format(CDec(DRV2.Item(c)), "c")
                        Case Else
                            s = CStr(DRV2.Item(c))
                    End Select
                End If
                sLine &= s
            Next
        Next
        End If
        Clipboard.SetDataObject(sLine)
        MsgBox("Ledger has been copied to your system clipboard")
    End Sub

End Class
