Imports System.Data.OleDb

Public Class AccountLedger

    Dim SelActType As String                                        'selected account type
    Dim SelectedActID As Integer                                    'selected account number to load
    Dim SelectedActName As String                                   'display name of selected account
    Dim HistTable As DataTable                                      'in-memory ledger table
    Dim SortedView As DataView                                      'display view of ledger table
    Dim ChangesMade As Boolean                                      'flag for change of verf chkmarks
    Dim LedgerType As String                                        'Ledger type for verification purposes
    ''' <summary>
    ''' Both indexes are positions in SortedView; -1 means no such row.
    ''' </summary>
    Dim lastVerf As Integer                                         'tracks index number of last row that is verified
    Dim lastVerTracking As Integer                                  'last index number in verification tracking
    Dim NeedResizeHandler As Boolean                                'flag to get around resize bug


    ''' <summary>
    ''' SType "Credit", or "Special" for the two debt accounts, selects the credit ledger layout.
    ''' </summary>
    Public Sub New(ByVal SType As String, ByVal SAcct As Integer, ByVal SName As String)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        SelActType = SType
        SelectedActID = SAcct
        SelectedActName = SName

    End Sub

    Private Sub AccountLedger_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        'This code sets location and state of form from last saved value
        Me.BringToFront()
        Dim strWinState As String
        Dim strLeft As String
        Dim strTop As String
        Dim strWidth As String
        Dim strHeight As String
        ' The first five entries are window state, left, top, width and height; an empty string
        ' means nothing was saved.
        Dim rtnArray() As String = GetWinSettings("AL", PublicVariables.pblVersionName)
        strWinState = rtnArray(0)
        strLeft = rtnArray(1)
        strTop = rtnArray(2)
        strWidth = rtnArray(3)
        strHeight = rtnArray(4)
        If Not (strLeft = "") And Not (strTop = "") Then
            ' The saved position is used only when it falls inside the MDI parent, so the form
            ' must be opened as an MDI child.
            If CInt(strLeft) < MdiParent.Width And CInt(strTop) < MdiParent.Height Then
                Me.Location = New System.Drawing.Point(CInt(strLeft), CInt(strTop))
                If Not (Me.Width = CInt(strWidth)) Or Not (Me.Height = CInt(strHeight)) Then
                    ' NeedResizeHandler stays False while the size is set, because the handler
                    ' fires here before RefreshLedger has created HistTable. The handler removes
                    ' itself after its first call whatever the flag.
                    AddHandler dgvLedger.Resize, AddressOf dgvLedger_Resize
                    NeedResizeHandler = False
                    Me.Width = CInt(strWidth)
                    Me.Height = CInt(strHeight)
                    NeedResizeHandler = True
                End If

            End If
        End If
        If Not (strWinState = "") Then
            Select Case strWinState
                Case "Normal" : Me.WindowState = FormWindowState.Normal
                Case "Maximized" : Me.WindowState = FormWindowState.Maximized
            End Select

        End If
        ' The Cr puts the hint on a second tooltip line, replacing the designer text.
        colVerified.ToolTipText = "verification indicator" & ControlChars.Cr & _
                                            "(click 'V' or Space bar to change values)"

        RefreshLedger()

    End Sub

    Private Sub dgvLedger_Resize(ByVal sender As Object, ByVal e As System.EventArgs)

        If NeedResizeHandler Then
            'this code only needed as a kludge to fix the  poorly designed grid
            If HistTable.Rows.Count > 0 Then
                dgvLedger.CurrentCell = dgvLedger.Item("colDate", SortedView.Count - 1)
            End If
        End If
        RemoveHandler dgvLedger.Resize, AddressOf dgvLedger_Resize

    End Sub

    Private Sub RefreshLedger()

        'populates ledger based on selected account
        Dim HistRow As DataRow                                            'used for inserting row into transaction history table
        Dim SummRow As DataRowView                                        'used to enumerate sorted view table

        'prep form and connection
        Me.Cursor = Cursors.WaitCursor
        ' Removes the no-data box left by a previous load of an empty account.
        dgvLedger.Controls.Clear()                                          'clear out old textbox, if any

        ' Removed first so that repeated refreshes attach the handler only once. It is re-attached
        ' only when rows exist, because the handler reads row 0.
        RemoveHandler dgvLedger.KeyDown, AddressOf dgvLedger_KeyDown

        ChangesMade = False
        Text = "Account Ledger - " & SelectedActName
        lblTitle.Text = SelActType & " Account Ledger : " & SelectedActName
        If SelActType = "Credit" Then
            colStatement.HeaderText = "Payments Not Received"
            colStatement.ToolTipText = "Amount due per verified bank statements"
            LedgerType = "Credit"
        ElseIf SelActType = "Special" And (SelectedActID = PublicVariables.pblOtherDebtActID Or _
                                                            SelectedActID = PublicVariables.pblCrdDelActID) Then
            colStatement.HeaderText = "Payments Not Received"
            colStatement.ToolTipText = "Amount due per verified bank statements"
            LedgerType = "Credit"
        Else
            'streamline layout for Checking and Savings accounts
            LedgerType = "Checking"
            If SelectedActID = PublicVariables.pblCashActID Then
                colBalance.ToolTipText = "Not used for Cash account"
                colStatement.ToolTipText = "Not used for Cash account"
            End If
        End If

        'load history data into table
        HistTable = New DataTable("HistTB")
        ' CopyLedger relies on this column order: index 10 (ActTID) is skipped and indexes 4, 5, 7
        ' and 8 are formatted as money.
        HistTable.Columns.Add("TID", Type.GetType("System.Single"))
        HistTable.Columns.Add("TDate", Type.GetType("System.DateTime"))
        HistTable.Columns.Add("TCkNum")
        HistTable.Columns.Add("TDesc")
        HistTable.Columns.Add("TSubt", Type.GetType("System.Decimal"))
        HistTable.Columns.Add("TAddt", Type.GetType("System.Decimal"))
        HistTable.Columns.Add("TVerf", Type.GetType("System.Boolean"))
        HistTable.Columns.Add("ActBal", Type.GetType("System.Decimal"))
        HistTable.Columns.Add("StmBal", Type.GetType("System.Decimal"))
        HistTable.Columns.Add("VTrck")
        HistTable.Columns.Add("ActTID", Type.GetType("System.Single"))
        PublicVariables.pblConnectionObject.Open()
        'Load ledger for account
        Dim HistCmd As New OleDbCommand("SELECT Acc_Trans_ID, Trans_Account.Trans_ID, " & _
                                                "Amount, CheckNum, IsVerified, TrDate, Description, " & _
                                                "IsDeleted FROM Trans_Account INNER JOIN Transactions ON " & _
                                                "Trans_Account.Trans_ID = Transactions.Trans_ID " & _
                                                "WHERE Act_ID = @ActID", PublicVariables.pblConnectionObject)
        ' OLE DB ignores the parameter name and binds by position.
        HistCmd.Parameters.AddWithValue("@ActID", SelectedActID).OleDbType = OleDbType.Integer

        Dim HistReader As OleDbDataReader = Nothing
        Try
        HistReader = HistCmd.ExecuteReader()

        Do While HistReader.Read
            HistRow = HistTable.NewRow()
            HistRow("ActTID") = HistReader.GetValue(0)
            HistRow("TID") = HistReader.GetValue(1)
            HistRow("TDate") = HistReader.GetDateTime(5)
            HistRow("TCkNum") = HistReader.GetString(3)
            'check for deleted transaction
            If HistReader.GetBoolean(7) Then
                HistRow("TDesc") = HistReader.GetString(6) & _
                        " [DELETED - " & Format$(HistReader.GetValue(2), "c") & "]"
                ' A deleted row has no TSubt or TAddt, so it adds zero to both balances. Because
                ' it counts as verified, it never breaks the run of '*' marks.
                HistRow("TVerf") = True                    'marked verified to prevent changes
            Else
                HistRow("TDesc") = HistReader.GetString(6)
                ' Zero and negative amounts go to Subtractions as positive values, so -40.00 shows
                ' as 40.00.
                If HistReader.GetValue(2) <= 0 Then
                    HistRow("TSubt") = (HistReader.GetValue(2)) * (-1)
                Else
                    HistRow("TAddt") = HistReader.GetValue(2)
                End If
                HistRow("TVerf") = HistReader.GetBoolean(4)
            End If

            HistTable.Rows.Add(HistRow)

        Loop

        ' The shared connection is closed here, before the early exit below, because the next Open
        ' on it would fail if it were left open.
        Finally
            If HistReader IsNot Nothing Then HistReader.Close()
            PublicVariables.pblConnectionObject.Close()
        End Try

        'verify if any data
        If HistTable.Rows.Count <= 0 Then
            'select NO DATA, then exit

            Dim NDTextBox As New System.Windows.Forms.TextBox
            NDTextBox.Location = New System.Drawing.Point(200, 50)
            NDTextBox.Size = New System.Drawing.Size(370, 20)
            NDTextBox.Text = "Selected account has no transactions."
            NDTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            NDTextBox.BackColor = System.Drawing.Color.Gold
            NDTextBox.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            NDTextBox.ReadOnly = True
            dgvLedger.Controls.Add(NDTextBox)
            'must select for white text and gold background to show up
            NDTextBox.Select(0, 0)
            Me.Cursor = Cursors.Default
            Exit Sub

        End If

        'build sorted view
        SortedView = New DataView(HistTable)
        ' Balances accumulate in this order, and lastVerf, lastVerTracking and all row indexes
        ' below are positions in this view, not in HistTable.
        SortedView.Sort = "TDate, TID"

        'run through sorted view to calculate balance figures
        Dim ActRunBalance As Decimal = 0
        Dim StmtRunBalance As Decimal = 0
        Dim StillVerfTracking As Boolean = True
        lastVerf = -1
        lastVerTracking = -1
        Dim StartCount As Integer = 0

        Dim Subtractions, Additions
        ' ActBal sums every row and StmBal sums only verified rows. '*' marks the unbroken run of
        ' verified rows from the start. Rows +100 verified, -30 unverified and -20 verified give
        ' ActBal 100, 70, 50, StmBal 100, 100, 80, marks *, "", "", lastVerf 2 and lastVerTracking
        ' 0.
        For Each SummRow In SortedView
            Subtractions = SummRow("TSubt")
            If Subtractions Is System.DBNull.Value Then Subtractions = 0
            Additions = SummRow("TAddt")
            If Additions Is System.DBNull.Value Then Additions = 0
            ActRunBalance = ActRunBalance + CDec(Additions) - CDec(Subtractions)
            SummRow("ActBal") = ActRunBalance
            If SummRow("TVerf") = True Then
                StmtRunBalance = StmtRunBalance + CDec(Additions) - CDec(Subtractions)
                lastVerf = StartCount
                ' track verification tracking
                If StillVerfTracking Then
                    SummRow("VTrck") = "*"
                    lastVerTracking = StartCount
                Else
                    SummRow("VTrck") = ""
                End If
            Else
                StillVerfTracking = False
                SummRow("VTrck") = ""
            End If
            SummRow("StmBal") = StmtRunBalance
            StartCount += 1
        Next

        'blank out unverified checking Statement balance if a credit-type account
        If LedgerType = "Credit" Then
            Dim k As Integer

            For k = 0 To lastVerf - 1
                SortedView(k).Item("StmBal") = DBNull.Value
            Next
        End If


        'set up for display in DataGridView
        dgvLedger.AutoGenerateColumns = False
        colTrNum.DataPropertyName = "TID"
        colDate.DataPropertyName = "TDate"
        colCheckNum.DataPropertyName = "TCkNum"
        colDescription.DataPropertyName = "TDesc"
        colSubtractions.DataPropertyName = "TSubt"
        colAdditions.DataPropertyName = "TAddt"
        colVerified.DataPropertyName = "TVerf"
        colBalance.DataPropertyName = "ActBal"
        colStatement.DataPropertyName = "StmBal"
        colVerTracking.DataPropertyName = "VTrck"
        ' Set after the column names: Mono binds columns when DataSource is set.
        dgvLedger.DataSource = SortedView
        ' Selecting the last row scrolls the grid to the newest transaction.
        dgvLedger.CurrentCell = dgvLedger.Item("colTrNum", SortedView.Count - 1)

        AddHandler dgvLedger.KeyDown, AddressOf dgvLedger_KeyDown
        Me.Cursor = Cursors.Default

    End Sub


    Private Sub tsToolstrip_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) _
                    Handles tsToolstrip.ItemClicked

        'Handles toolstrip buttons

        Dim TransactionID As Integer

        ' Buttons are told apart by position, so the designer order (Change, Refresh, Save, Copy,
        ' Help) must stay as it is.
        Select Case tsToolstrip.Items.IndexOf(e.ClickedItem)
            Case 0          'change transaction
                TransactionID = 0
                If dgvLedger.CurrentCell IsNot Nothing Then
                    TransactionID = dgvLedger.Item("colTrNum", dgvLedger.CurrentCell.RowIndex).Value
                End If
                'call Transac Details for chosen transaction
                If PublicRoutines.ChangeTransaction(TransactionID) Then
                    'detect if we need to warn the user about verification status
                    MsgBox("Note that the change you just made to verification status will be " & _
                           "overwritten if you save verifications on this ledger before refreshing.", _
                           MsgBoxStyle.Information, Title:="Verification status note")
                End If

            Case 1          're-displays ledger
                ' Offers to save ticks before they are discarded by reloading.
                CheckSave()
                HistTable.Clear()
                RefreshLedger()
            Case 2          'saves new verf status
                SaveChanges()
            Case 3
                CopyLedger()
            Case 4
                Dim helptopic As New HelpView("UserManual", "6. Balancing Accounts")
                helptopic.MdiParent = Form.ActiveForm
                helptopic.Show()
        End Select

    End Sub

    Private Sub dgvLedger_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) _
                                                        Handles dgvLedger.CellContentClick
        'handles mouse clicks on a checkbox in the verified column
        If HistTable.Rows.Count > 0 Then
            If dgvLedger.CurrentCell.ColumnIndex = dgvLedger.Item("colVerified", 0).ColumnIndex Then
                'mouse click on a cell with checkbox
                TrackVerification()
            End If
        End If

    End Sub

    Private Sub dgvLedger_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) _
                                            Handles dgvLedger.CellDoubleClick
        'handles a doubleclick to select a row for the change transaction dialog
        If HistTable.Rows.Count > 0 Then
            ' Only columns up to Additions open the dialog, so clicks on the checkbox and balance
            ' columns do not.
            If (dgvLedger.CurrentCell.ColumnIndex >= 0) And _
                (dgvLedger.CurrentCell.ColumnIndex <= dgvLedger.Item("colAdditions", 0).ColumnIndex) Then
                Dim TransactionID As Integer = dgvLedger.Item("colTrNum", dgvLedger.CurrentCell.RowIndex).Value
                Dim ChgTransForm As New TransChange
                ChgTransForm.GetInput(TransactionID)
                ChgTransForm.ShowDialog()
                If ChgTransForm.VerifChanged Then
                    'detect if we need to warn the user about verification status
                    MsgBox("Note that the change you just made to verification status will be " & _
                           "overwritten if you save verifications on this ledger before refreshing.", _
                           MsgBoxStyle.Information, Title:="Verification status note")
                End If
                ChgTransForm.Dispose()
            End If
        End If

    End Sub
    Private Sub dgvLedger_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

        If dgvLedger.CurrentCell.ColumnIndex = dgvLedger.Item("colVerified", 0).ColumnIndex Then
            Dim ColumnCell As DataGridViewCheckBoxCell = dgvLedger.CurrentCell
            Select Case e.KeyCode
                Case Keys.V
                    ' The toggle is based on the value committed in the view, not on the cell's
                    ' edit state.
                    If SortedView(ColumnCell.RowIndex)("TVerf") = False Then
                        'set checkbox on
                        ColumnCell.Value = True
                    Else
                        'turn off verification
                        ColumnCell.Value = False
                    End If
                    ' Mono keeps the old edit value of the current cell (EditOnEnter), which EndEdit
                    ' would write back over the new value; that edit is dropped first.
                    dgvLedger.CancelEdit()
                    TrackVerification()
            End Select

        End If

    End Sub

    Private Sub TrackVerification()

        'sub triggered by change in verification to track balances and requery
        Dim RowRef As Integer
        Dim NextRowRef As Integer
        Dim NextRowChg As Integer
        Dim TestRunBal As Decimal
        Dim VerifValue As Boolean = True
        Dim Additions, Subtractions

        ChangesMade = True
        ' Commits the checkbox edit to SortedView before TVerf is read below; without it the old
        ' value would be used.
        dgvLedger.EndEdit()
        Dim cursounrow As Integer = dgvLedger.CurrentCell.RowIndex
        'track running verification and close all rows after change
        RowRef = System.Math.Min(cursounrow - 1, lastVerTracking) 'take earliest
        lastVerTracking = RowRef
        lastVerf = RowRef
        If RowRef >= 0 Then
            'first row of old balance
            TestRunBal = SortedView(RowRef)("ActBal")
            SortedView(RowRef)("StmBal") = TestRunBal
        Else
            TestRunBal = 0
        End If
        'start one row below earliest one changed or the row above

        For NextRowRef = RowRef + 1 To SortedView.Count - 1
            Subtractions = SortedView(NextRowRef)("TSubt")
            If Subtractions Is System.DBNull.Value Then Subtractions = 0
            Additions = SortedView(NextRowRef)("TAddt")
            If Additions Is System.DBNull.Value Then Additions = 0

            If SortedView(NextRowRef)("TVerf") = True Then
                'get statement balance from prior verified transaction
                TestRunBal = TestRunBal + CDec(Additions) - CDec(Subtractions)
                lastVerf = NextRowRef
                ' Stays True until the first unverified row; later verified rows get no '*'.
                If VerifValue = True Then
                    'still in verified status
                    SortedView(NextRowRef)("VTrck") = "*"
                    lastVerTracking = NextRowRef
                Else
                    'already in unverified status
                    SortedView(NextRowRef)("VTrck") = ""
                End If
            Else
                VerifValue = False
                SortedView(NextRowRef)("VTrck") = ""
            End If
            SortedView(NextRowRef)("StmBal") = TestRunBal
        Next

        'blank out unverified checking Statement balance if a credit-type account
        If LedgerType = "Credit" Then
            Dim k As Integer
            If lastVerf > RowRef And lastVerf > 0 Then
                ' Blanks only from the restart row onward; rows before it were blanked earlier.
                For k = System.Math.Max(0, RowRef) To lastVerf - 1
                    SortedView(k).Item("StmBal") = DBNull.Value
                Next
            End If
        End If

        'position screen
        If cursounrow < SortedView.Count - 1 Then
            NextRowChg = 1
        ElseIf SortedView.Count > 1 Then
            NextRowChg = -1
        Else
            NextRowChg = 0
            dgvLedger.CurrentCell = dgvLedger.Item("colStatement", cursounrow)
            dgvLedger.CurrentCell = dgvLedger.Item("colVerTracking", cursounrow)
        End If
        ' Moving the current cell to a neighbouring row and back makes the grid leave the edited
        ' checkbox cell and show the recalculated balances. The last row hops up instead of down,
        ' and a single row hops across its own columns.
        dgvLedger.CurrentCell = dgvLedger.Item("colVerified", cursounrow + NextRowChg)
        dgvLedger.CurrentCell = dgvLedger.Item("colVerified", cursounrow)

    End Sub

    ''' <summary>
    ''' Writes TVerf for every row, not only changed ones, so verification changed elsewhere since
    ''' the last refresh is overwritten. Deleted rows were forced to True on load, so they are saved
    ''' as verified.
    ''' </summary>
    Private Sub SaveChanges()

        'saves change in verification status to actual transaction database
        Dim RowCount As Integer
        Dim HistRowView As DataRowView

        ' This also guards SortedView, which is not rebuilt when the account has no rows.
        If HistTable.Rows.Count <= 0 Then
            MsgBox("No data", MsgBoxStyle.Exclamation, "Invalid op")
            Exit Sub
        End If

        RowCount = 0
        PublicVariables.pblConnectionObject.Open()
        For Each HistRowView In SortedView
            Dim SaveVerifCmd As New OleDbCommand("UPDATE Trans_Account SET IsVerified = @IsVerf WHERE Acc_Trans_ID = @ActTID", _
                                                            PublicVariables.pblConnectionObject)
            ' OLE DB binds parameters by position, so they must be added in the order they appear
            ' in the SQL.
            SaveVerifCmd.Parameters.AddWithValue("@IsVerf", HistRowView("TVerf")).OleDbType = OleDbType.Boolean
            SaveVerifCmd.Parameters.AddWithValue("@ActTID", HistRowView("ActTID")).OleDbType = OleDbType.Integer
            SaveVerifCmd.ExecuteNonQuery()
            RowCount += 1
        Next
        PublicVariables.pblConnectionObject.Close()
        ChangesMade = False
        MsgBox("Changes saved.", MsgBoxStyle.Information, "Success")

    End Sub

    Private Sub CheckSave()

        'saves changes if allowed
        If ChangesMade Then
            If MessageBox.Show("Verifications have not been saved. Do you want to save changes before " & _
                        "exiting or continuing?", "Save Changes?", _
                        MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1) _
                                = Windows.Forms.DialogResult.Yes Then
                SaveChanges()
            End If
        End If

    End Sub

    Private Sub CopyLedger()
        'copies to clipboard and formats as TAB-delimited
        If HistTable.Rows.Count <= 0 Then
            MsgBox("No data", MsgBoxStyle.Exclamation, "Invalid op")
            Exit Sub
        End If

        Dim ClipBoardString, ColValue As String
        ClipBoardString = colTrNum.HeaderText & vbTab & colDate.HeaderText & vbTab & _
                          colCheckNum.HeaderText & vbTab & colDescription.HeaderText & vbTab & _
                          colSubtractions.HeaderText & vbTab & colAdditions.HeaderText & vbTab & _
                          "Verified" & vbTab & colBalance.HeaderText & vbTab & colStatement.HeaderText & vbTab & _
                          "Previous Verified"

        Dim HistRowView As DataRowView
        For Each HistRowView In SortedView
            Dim ix As Integer
            ' The header is never empty, so every data row is preceded by a CRLF.
            If ClipBoardString <> "" Then
                ClipBoardString = ClipBoardString & vbCrLf
            End If
            For ix = 0 To SortedView.Table.Columns.Count - 1
                'skips col 10 (account transaction ID)
                Select Case ix
                    Case 10
                    Case Else

                        If ix <> 0 Then
                            ClipBoardString = ClipBoardString & vbTab
                        End If
                        'Formats all entries before appending
                        If HistRowView(ix) Is System.DBNull.Value Then
                            ColValue = ""
                        Else
                            Select Case ix
                                ' These are TSubt, TAddt, ActBal and StmBal.
                                Case 4, 5, 7, 8                            '  money columns
                                    ColValue = Format$(CType(HistRowView(ix), Decimal), "c").ToString
                                Case Else
                                    ' Dates, booleans and TID are converted with default string
                                    ' formats.
                                    ColValue = HistRowView(ix)
                            End Select
                        End If           'Don't want <null> in output screen

                        ClipBoardString = ClipBoardString & ColValue
                End Select
            Next
        Next

        Clipboard.SetDataObject(ClipBoardString)
        MsgBox("Ledger has been copied to your system clipboard")

    End Sub

    ''' <summary>
    ''' Unsaved ticks are offered for saving before the window settings are stored under the same
    ''' "AL" key read in Load.
    ''' </summary>
    Private Sub AccountLedger_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) _
                            Handles MyBase.Closing

        CheckSave()
        'Save current window state and location before exiting
        PublicRoutines.SaveWinSettings("AL", pblVersionName, WindowState.ToString, Location.X.ToString, _
                                        Location.Y.ToString, Width.ToString, Height.ToString, "")
    End Sub

End Class
