''' <summary>
''' Dialog that exports every transaction before a chosen date to a tab-separated file, deletes it,
''' and posts closing entries dated the day before that date.
''' </summary>
Public Class ArchiveRange

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Tips As New ToolTip

    Private Sub ArchiveRange_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblInfo.Text = "Archiving is used to improve the performance of the application.  " & _
                        "If you have several years of history in your current version, " & _
                        "you can archive the oldest transactions.  This will speed up the " & _
                        "application because it will no longer have to include those " & _
                        "transactions in calculations.  Your current balances, positions, " & _
                        "and reconciliations will be unaffected, but these transactions " & _
                        "will be completely removed from view in the Budgeter.  They will " & _
                        "only be available for review and analysis as a separate text file, " & _
                        "which can be opened in spreadsheet programs like Excel, or text " & _
                        "programs like Word or Notepad."
        ' Defaults the cutoff to two years before today.
        txbDate.Text = Format(Today.AddYears(-2), "M/d/yyyy")
        ' Defaults the output folder to the parent folder of the path stored for this budget
        ' version.
        txbFilePath.Text = System.IO.Directory.GetParent(ReadSettingsFile("BudgetVersion", pblVersionName, 3, pblUsrConfigFile)).ToString

        Tips.SetToolTip(cbtHelp, "Help documentation")
    End Sub

    Private Sub cbtOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtOK.Click
        If Not IsDate(txbDate.Text) Then
            MsgBox("You must enter a valid date", MsgBoxStyle.OkOnly, "Invalid entry")
            txbDate.Focus()
            Exit Sub
        End If
        Dim ArchTo As Date = CDate(txbDate.Text)
        ' Today has no time part, so today's date and any later date are both rejected.
        If ArchTo.CompareTo(Today) >= 0 Then
            MsgBox("The archive date must be in the past", MsgBoxStyle.Information, "Invalid date")
            txbDate.Focus()
        Else
            Archive()
        End If
    End Sub

    Private Sub cbtCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtCancel.Click
        DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub


    Private Sub cbtHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtHelp.Click
        Dim HelpWind As New HelpView("UserManual", "9. Archiving")
        HelpWind.MinimizeBox = False
        HelpWind.ShowDialog()
    End Sub

    Private Sub txbDate_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txbDate.GotFocus
        ' Selecting all lets a typed date replace the old one.
        txbDate.SelectAll()
    End Sub


    Private Sub cbtFilePath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtFilePath.Click
        ' The browser opens at the folder currently shown.
        FolderBrowserDialog1.SelectedPath = txbFilePath.Text
        Dim Result As DialogResult = FolderBrowserDialog1.ShowDialog
        If Result = DialogResult.OK Then
            txbFilePath.Text = FolderBrowserDialog1.SelectedPath
        End If
    End Sub

    Private Sub Archive()
        Dim ArchiveTo As Date = CDate(txbDate.Text)
        Dim Path As String = txbFilePath.Text
        ' This checkbox controls whether reconciliation history before the cutoff is trimmed.
        Dim UnbudgetedToo As Boolean = chbRecon.Checked

        'Verify action
        Dim Response As MsgBoxResult = MsgBox("Are you sure you want to permanently archive all documents before " _
                                        & Format(ArchiveTo, "M/d/yyyy") & "?  You will be able to review them " _
                                        & "in a separate text file, which can be viewed in programs like Excel or Notepad," _
                                        & "but they will no longer be available as history in the Budgeter.", 4, "Confirm archive request")
        ' Style 4 is Yes/No, so any answer other than No goes ahead.
        If Response = MsgBoxResult.No Then
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        pblConnectionObject.Open()
        Dim GetCntCatInc As New OleDb.OleDbCommand("SELECT COUNT(*) FROM Categories", pblConnectionObject)
        ' VB arrays are declared by upper bound, so COUNT - 1 gives exactly one row per record.
        ' For example, 12 categories give rows 0 to 11.
        Dim CategoriesCount As Integer = CInt(GetCntCatInc.ExecuteScalar - 1)
        ' Columns: 0 ID, 1 Name, 2 Type, 3 transaction sum before the cutoff, 4 allotment sum
        ' before the cutoff.
        Dim Categories(CategoriesCount, 4) As String
        ' Parallel ID array, so that Array.IndexOf can map a stored ID to its row in Categories.
        Dim CatIncID(Categories.GetUpperBound(0)) As Integer
        Dim GetCntAcct As New OleDb.OleDbCommand("SELECT COUNT(*) FROM Accounts", pblConnectionObject)
        Dim AccountsCount As Integer = CInt(GetCntAcct.ExecuteScalar - 1)
        ' Columns: 0 ID, 1 Name, 2 Type, 3 balance before the cutoff.
        Dim Accounts(AccountsCount, 3) As String
        Dim ActID(Accounts.GetUpperBound(0)) As Integer

        'Get count of transactions to be archived to use as the maxmimum for the progress bar
        Dim GetCount As New OleDb.OleDbCommand _
            ("SELECT COUNT(*) FROM Transactions WHERE TrDate < @TrDate", pblConnectionObject)
        With GetCount.Parameters
            .AddWithValue("@TrDate", ArchiveTo).OleDbType = OleDb.OleDbType.Date
        End With
        ' The maximum is transactions plus two steps per category and per account (balance pass
        ' and posting pass), plus 25 for the fixed increments of 5. For example, 100 transactions,
        ' 10 categories and 4 accounts give 100 + 18 + 6 + 25 = 149.
        pbrArchProgress.Maximum = CInt(GetCount.ExecuteScalar + (Categories.GetUpperBound(0) * 2) + (Accounts.GetUpperBound(0) * 2) + 25)

        Dim CurrentValue As Object
        Dim x As Integer = 0
        'Get category info and get current balance for next posting
        Dim GetCat As New OleDb.OleDbCommand _
            ("SELECT CatInc_ID, Name, Type FROM Categories", pblConnectionObject)
        ' A reader must be closed before another command runs on this connection.
        Dim Readr As OleDb.OleDbDataReader = GetCat.ExecuteReader
        Do While Readr.Read
            CatIncID(x) = CInt(Readr.GetValue(0))
            Categories(x, 0) = CatIncID(x).ToString
            Categories(x, 1) = Readr.GetString(1)
            Categories(x, 2) = Readr.GetString(2)
            x = x + 1
        Loop
        Readr.Close()
        pbrArchProgress.Increment(5)
        'Get account info and get current balance for next posting
        x = 0
        Dim GetAcct As New OleDb.OleDbCommand _
            ("SELECT Act_ID, Name, Type FROM Accounts", pblConnectionObject)
        Readr = GetAcct.ExecuteReader
        Do While Readr.Read
            ActID(x) = CInt(Readr.GetValue(0))
            Accounts(x, 0) = ActID(x).ToString
            Accounts(x, 1) = Readr.GetString(1)
            Accounts(x, 2) = Readr.GetString(2)
            x = x + 1
        Loop
        Readr.Close()
        pbrArchProgress.Increment(5)

        'Set up command to find the current balance of a category and account in liaison with the arhcive date
        Dim GetBalCat As New OleDb.OleDbCommand _
            ("SELECT SUM (Amount) FROM Trans_Category INNER JOIN Transactions ON " _
            & "Trans_Category.Trans_ID = Transactions.Trans_ID WHERE CatInc_ID = @CatIncID AND " _
            & "TrDate < @TrDate AND " _
            & "IsDeleted = False", pblConnectionObject)
        Dim GetAllotCat As New OleDb.OleDbCommand("SELECT SUM (Amount) FROM Allotments WHERE " _
                & "CatInc_ID = @CatIncID AND AlDate < @AlDate", pblConnectionObject)

        'Get current category balances
        For x = 0 To Categories.GetUpperBound(0)
            ' OleDb parameters are positional. The order added must match the placeholders in the
            ' SQL, whatever their names.
            With GetBalCat.Parameters
                .AddWithValue("@CatIncID", CInt(Categories(x, 0))).OleDbType = OleDb.OleDbType.Integer
                .AddWithValue("@TrDate", ArchiveTo).OleDbType = OleDb.OleDbType.Date
            End With
            With GetAllotCat.Parameters
                .AddWithValue("@CatIncID", CInt(Categories(x, 0))).OleDbType = OleDb.OleDbType.Integer
                .AddWithValue("@AlDate", ArchiveTo).OleDbType = OleDb.OleDbType.Date
            End With

            CurrentValue = GetBalCat.ExecuteScalar
            ' SUM over no rows gives DBNull, which is stored as 0.
            If Not IsDBNull(CurrentValue) Then
                Categories(x, 3) = CurrentValue.ToString
            Else
                Categories(x, 3) = CStr(0)
            End If
            CurrentValue = GetAllotCat.ExecuteScalar
            If Not IsDBNull(CurrentValue) Then
                Categories(x, 4) = CurrentValue.ToString
            Else
                Categories(x, 4) = CStr(0)
            End If

            ' AddWithValue appends, so the collection must be emptied before the next pass adds
            ' its parameters again.
            GetBalCat.Parameters.Clear()
            GetAllotCat.Parameters.Clear()
            pbrArchProgress.PerformStep()
        Next

        'Set up command to find the current balance of account in liaison with the archive date
        Dim GetBalAct As New OleDb.OleDbCommand _
            ("SELECT SUM (Amount) FROM Trans_Account INNER JOIN Transactions ON Trans_Account.Trans_ID = Transactions.Trans_ID " _
            & "WHERE Act_ID = @ActID AND TrDate < @TrDate AND " _
            & "IsDeleted = False", pblConnectionObject)

        'Get current account balances
        For x = 0 To Accounts.GetUpperBound(0)
            With GetBalAct.Parameters
                .AddWithValue("@ActID", CInt(Accounts(x, 0))).OleDbType = OleDb.OleDbType.Integer
                .AddWithValue("@TrDate", ArchiveTo).OleDbType = OleDb.OleDbType.Date
            End With
            CurrentValue = GetBalAct.ExecuteScalar
            If Not IsDBNull(CurrentValue) Then
                Accounts(x, 3) = CurrentValue.ToString
            Else
                Accounts(x, 3) = CStr(0)
            End If
            GetBalAct.Parameters.Clear()
            pbrArchProgress.PerformStep()
        Next

        'Begin preparing file for output
        Dim FileName As String = Path & "\Budget_" & pblVersionName & "_archive_to_" & _
                                    Format(ArchiveTo, "yyyy-M-d") & ".txt"
        ' FileName (True for an existing file, False for a new file)
        Dim FileWrite As System.IO.StreamWriter = Nothing
        Try
        FileWrite = New System.IO.StreamWriter(FileName, True)
        ' The reads and deletes below run in one database transaction, committed once they are all done.
        ' An error before then leaves every row in place: closing the connection rolls it back.
        Dim Archiving As OleDb.OleDbTransaction = pblConnectionObject.BeginTransaction()
        Dim Line As String
        'Write column headings for all fields in the transaction record, account record and category record
        Dim Columns As String() = {"Trans ID", "Type", "Date", "Description", "Amount", "Account", _
                    "Tracking", "Cat Amount", "Category"}

        ' The header is tab-separated with nine columns. Each data line below must keep that
        ' column order.
        For Temp As Integer = 0 To Columns.GetUpperBound(0)
            If Not Temp = 0 Then
                Line += Chr(9)
            End If
            Line += Columns(Temp)
        Next
        FileWrite.WriteLine(Line)

        'Set up command to find all transactions prior to archive date
        Dim GetTrans As New OleDb.OleDbCommand("SELECT Trans_ID FROM Transactions WHERE TrDate < @TrDate ORDER BY TrDate, Trans_ID", pblConnectionObject, Archiving)

        Dim GetTransRec As New OleDb.OleDbCommand("SELECT Type, TrDate, Description, IsDeleted FROM Transactions WHERE Trans_ID = @TrID", pblConnectionObject, Archiving)
        Dim GetTransAcctRec As New OleDb.OleDbCommand _
            ("SELECT Amount, Act_ID, CheckNum FROM Trans_Account " _
            & "WHERE Trans_ID = @TrID", pblConnectionObject, Archiving)
        Dim GetTransCatRec As New OleDb.OleDbCommand _
            ("SELECT Amount, CatInc_ID FROM Trans_Category " _
            & "WHERE Trans_ID = @TrID", pblConnectionObject, Archiving)

        Dim DeleteTrans As New OleDb.OleDbCommand _
            ("DELETE FROM Transactions WHERE " _
            & "Trans_ID = @TrID", pblConnectionObject, Archiving)
        Dim DeleteTransAct As New OleDb.OleDbCommand _
            ("DELETE FROM Trans_Account WHERE " _
            & "Trans_ID = @TrID", pblConnectionObject, Archiving)
        Dim DeleteTransCat As New OleDb.OleDbCommand _
            ("DELETE FROM Trans_Category WHERE " _
            & "Trans_ID = @TrID", pblConnectionObject, Archiving)

        Dim AcctCount, CatCount As Integer
        With GetTrans.Parameters
            .AddWithValue("@TrDate", ArchiveTo).OleDbType = OleDb.OleDbType.Date
        End With

        Dim ID As Object
        Dim IsDeleted As Boolean
        Dim StartLine As String

        Do
            ' Each pass takes the oldest remaining transaction before the cutoff. Deleting it
            ' further down is what moves the loop forward, so without the deletes this would
            ' return the same ID forever. When no rows are left, ExecuteScalar returns Nothing and
            ' the loop ends.
            ID = GetTrans.ExecuteScalar

            If Not ID Is Nothing Then

                With GetTransRec.Parameters
                    .AddWithValue("@TrID", CInt(ID)).OleDbType = OleDb.OleDbType.Integer
                End With

                Readr = GetTransRec.ExecuteReader
                Do While Readr.Read
                    ' Rows flagged IsDeleted are not written to the file, but they are still
                    ' deleted below and still count one progress step.
                    If Not Readr.GetBoolean(3) Then 'If transaction is not deleted
                        IsDeleted = False
                        StartLine = ID.ToString    'set first column to the transaction ID
                        StartLine += Chr(9) & Readr.GetString(0) 'field for tr type
                        StartLine += Chr(9) & Format(Readr.GetDateTime(1), "M/d/yyyy") 'field for tr date
                        StartLine += Chr(9) & Readr.GetString(2) 'field for tr description
                    Else
                        IsDeleted = True
                    End If
                Loop
                Readr.Close()

                If Not IsDeleted Then

                    'Now get all the account info for the transaction
                    With GetTransAcctRec.Parameters
                        .AddWithValue("@TrID", CInt(ID)).OleDbType = OleDb.OleDbType.Integer
                    End With

                    AcctCount = 0
                    Readr = GetTransAcctRec.ExecuteReader
                    Do While Readr.Read
                        AcctCount = AcctCount + 1
                        If AcctCount = 1 Then
                            Line = StartLine
                            ' The "c" format uses the current culture's currency format, so the
                            ' file text depends on the machine's settings.
                            Line += Chr(9) & Format(Readr.GetValue(0), "c")
                            ' Every Act_ID in Trans_Account must be among the accounts loaded
                            ' above. Otherwise IndexOf returns -1 and the lookup fails.
                            Line += Chr(9) & Accounts(Array.IndexOf(ActID, Readr.GetValue(1)), 1)
                            Line += Chr(9) & Readr.GetString(2)
                        End If
                    Loop
                    Readr.Close()

                    'Next get all the category info for the transaction.  First line will contain the main info
                    With GetTransCatRec.Parameters
                        .AddWithValue("@TrID", CInt(ID)).OleDbType = OleDb.OleDbType.Integer
                    End With
                    CatCount = 0
                    Readr = GetTransCatRec.ExecuteReader
                    Do While Readr.Read
                        CatCount = CatCount + 1
                        If Not CatCount = 1 Then
                            ' Three tabs leave Amount, Account and Tracking empty on every
                            ' category line after the first.
                            Line = StartLine & Chr(9) & Chr(9) & Chr(9)
                        End If
                        Line += Chr(9) & Format(Readr.GetValue(0), "c")
                        Line += Chr(9) & Categories(Array.IndexOf(CatIncID, Readr.GetValue(1)), 1)
                        ' The first account's line is written here, joined to the first category,
                        ' or below for a transaction with no category rows, such as a transfer.
                        FileWrite.WriteLine(Line)
                    Loop
                    Readr.Close()
                    If CatCount = 0 Then FileWrite.WriteLine(Line & Chr(9) & Chr(9))

                    'This calculates the number of lines needed for this transaction based on number of accounts and number of categories
                    'Catcount accounts for the first line, since that line has both account and category info
                    'AcctCount automatically accounts for the repetitions needed of acct info when there are multiple categories
                    'Loop will repeat as many times as necessary, creating an additional line of 8 tabs plus acct info, for each line past the first

                    If AcctCount > 1 Then 'There would only be a second line if there were multiple accounts
                        AcctCount = 0
                        ' This reruns the account query with the parameter still set. The first
                        ' row was already written with the first category, so it is skipped.
                        Readr = GetTransAcctRec.ExecuteReader
                        Do While Readr.Read
                            AcctCount = AcctCount + 1
                            If AcctCount > 1 Then
                                Line = StartLine
                                Line += Chr(9) & Format(Readr.GetValue(0), "c")
                                Line += Chr(9) & Accounts(Array.IndexOf(ActID, Readr.GetValue(1)), 1)
                                Line += Chr(9) & Readr.GetString(2)

                                ' The two trailing tabs leave the Cat Amount and Category columns
                                ' empty on extra account lines. For example, 2 accounts and 3
                                ' categories give 3 + 1 = 4 lines.
                                Line += Chr(9) & Chr(9) 'Account for blank fields for cat section
                                FileWrite.WriteLine(Line)
                            End If
                        Loop
                        Readr.Close()
                    End If

                    GetTransAcctRec.Parameters.Clear()
                    GetTransCatRec.Parameters.Clear()
                End If
                GetTransRec.Parameters.Clear()

                'Delete Transaction from Transactions
                With DeleteTrans.Parameters
                    .AddWithValue("@TrID", CInt(ID)).OleDbType = OleDb.OleDbType.Integer
                End With
                With DeleteTransAct.Parameters
                    .AddWithValue("@TrID", CInt(ID)).OleDbType = OleDb.OleDbType.Integer
                End With
                With DeleteTransCat.Parameters
                    .AddWithValue("@TrID", CInt(ID)).OleDbType = OleDb.OleDbType.Integer
                End With

                ' Execute SQL statement
                DeleteTrans.ExecuteNonQuery()
                DeleteTransAct.ExecuteNonQuery()
                DeleteTransCat.ExecuteNonQuery()
                DeleteTrans.Parameters.Clear()
                DeleteTransAct.Parameters.Clear()
                DeleteTransCat.Parameters.Clear()
                pbrArchProgress.PerformStep()
            End If
        Loop While Not ID Is Nothing

        FileWrite.Close()

        'Delete Allotments
        Dim DeleteAllot As New OleDb.OleDbCommand _
                ("DELETE FROM Allotments WHERE " _
                & "AlDate < @AlDate", pblConnectionObject, Archiving)
        With DeleteAllot.Parameters
            .AddWithValue("@AlDate", ArchiveTo).OleDbType = OleDb.OleDbType.Date
        End With
        ' The allotment totals were captured earlier into column 4, before this delete.
        DeleteAllot.ExecuteNonQuery()
        pbrArchProgress.Increment(5)

        'Delete Reconciliations based on user selection
        If UnbudgetedToo Then
            Dim GetLastR As New OleDb.OleDbCommand _
                ("SELECT MAX(Recon_ID) AS LastRecon FROM Reconciliations WHERE ReconDate < @RDate", pblConnectionObject, Archiving)
            With GetLastR.Parameters
                .AddWithValue("@RDate", ArchiveTo).OleDbType = OleDb.OleDbType.Date
            End With
            ' The newest reconciliation before the cutoff is kept. Every record with a smaller
            ' Recon_ID is deleted whatever its date, so ID order is treated as date order.
            Dim LastRecon As Object = GetLastR.ExecuteScalar 'This is the ID of the last reconciliation before the archive date
            If LastRecon Is DBNull.Value Then
                'no reconciliations need to be deleted
            Else
                'First get the number of unbudgeted credits and income prior to the new first reconciliation
                Dim GetUnbudgetedInc As New OleDb.OleDbCommand _
                ("SELECT SUM(NewUnbudgetedInc) FROM Reconciliations WHERE Recon_ID <= @LastR", pblConnectionObject, Archiving)
                Dim GetUnbudgetedCred As New OleDb.OleDbCommand _
                    ("SELECT SUM(NewUnbudgetedCred) FROM Reconciliations WHERE Recon_ID <= @LastR", pblConnectionObject, Archiving)
                With GetUnbudgetedInc.Parameters
                    .AddWithValue("@LastR", CInt(LastRecon)).OleDbType = OleDb.OleDbType.Integer
                End With
                With GetUnbudgetedCred.Parameters
                    .AddWithValue("@LastR", CInt(LastRecon)).OleDbType = OleDb.OleDbType.Integer
                End With
                ' These sums include the kept record itself. For example, records 1, 2 and 3 with
                ' NewUnbudgetedInc of 2, 1 and 4 leave record 3 holding 7 after records 1 and 2
                ' are deleted.
                Dim UnbudgetedIncome As Decimal = GetUnbudgetedInc.ExecuteScalar
                Dim UnbudgetedCredits As Decimal = GetUnbudgetedCred.ExecuteScalar
                'Stored NewUnbudgetedInc and NewUnbudgetedCred: Each reconciliation record stores the number of current new unbudgeted incomes and credits
                'Update the stored NewUnbudgetedInc and NewUnbudgetedCred columns to account for the prior un-budgeted transactions that will be deleted
                Dim UpdateUnbudgeted As New OleDb.OleDbCommand _
                    ("UPDATE Reconciliations SET NewUnbudgetedInc = @UnbInc, NewUnbudgetedCred = @UnbCred WHERE Recon_ID = @LastR", pblConnectionObject, Archiving)
                With UpdateUnbudgeted.Parameters
                    .AddWithValue("@UnbInc", UnbudgetedIncome).OleDbType = OleDb.OleDbType.Currency
                    .AddWithValue("@UnbCred", UnbudgetedCredits).OleDbType = OleDb.OleDbType.Currency
                    .AddWithValue("@LastR", CInt(LastRecon)).OleDbType = OleDb.OleDbType.Integer
                End With
                UpdateUnbudgeted.ExecuteNonQuery()

                'Now delete the reconciliation records
                Dim DeleteReconID As New OleDb.OleDbCommand _
                        ("DELETE FROM Reconciliations WHERE " _
                        & "Recon_ID < @LastR", pblConnectionObject, Archiving)
                With DeleteReconID.Parameters
                    .AddWithValue("@LastR", CInt(LastRecon)).OleDbType = OleDb.OleDbType.Integer
                End With
                DeleteReconID.ExecuteNonQuery()
            End If
        End If
        pbrArchProgress.Increment(5)
        Archiving.Commit()
        ' The closing entries below are built only from the arrays captured earlier, not from the
        ' database.
        Finally
            If FileWrite IsNot Nothing Then FileWrite.Close()
            pblConnectionObject.Close()
        End Try

        ' The three IDs are fetched once and then advanced together, one per closing transaction,
        ' while nothing else inserts.
        Dim NewTransID As Integer = GetNewID("Transactions")
        Dim NewTransCatID As Integer = GetNewID("Trans_Category")
        Dim NewTransActID As Integer = GetNewID("Trans_Account")

        'Post a new closing posting for each account
        For x = 0 To Accounts.GetUpperBound(0)
            ' Accounts with a zero balance get no closing entry and use up no IDs.
            If CDec(Accounts(x, 3)) <> 0 Then

                ' An account whose type, or special ID, matches no case gets no posting, but the
                ' three IDs below still advance.
                Select Case Accounts(x, 2) 'This select works for checking or credit
                    Case "Checking"
                        ' The original transactions are gone, so posting the captured balance to
                        ' the account restores it as of the cutoff. The archive category takes the
                        ' negated amount so the entry nets to zero. For example, a balance of
                        ' 250.00 posts +250.00 to the account and -250.00 to the archive category.
                        PostTr(NewTransID, "Expense", ArchiveTo.AddDays(-1), "Archived balance - " & Accounts(x, 1), "")
                        PostAc(NewTransActID, NewTransID, CInt(Accounts(x, 0)), CDec(Accounts(x, 3)), "", True, 5)
                        PostCat(NewTransCatID, NewTransID, pblArchiveCatID, CDec(Accounts(x, 3) * -1))

                    Case "Credit"
                        PostTr(NewTransID, "Expense", ArchiveTo.AddDays(-1), "Archived balance - " & Accounts(x, 1), "")
                        PostAc(NewTransActID, NewTransID, CInt(Accounts(x, 0)), CDec(Accounts(x, 3)), "", True, 5)
                        PostCat(NewTransCatID, NewTransID, pblArchiveCatID, CDec(Accounts(x, 3) * -1))

                    Case "Special"  'This section works for all special accounts
                        Select Case Accounts(x, 0)
                            Case pblCashActID
                                PostTr(NewTransID, "Expense", ArchiveTo.AddDays(-1), "Archived balance - " & Accounts(x, 1), "")
                                PostAc(NewTransActID, NewTransID, CInt(Accounts(x, 0)), CDec(Accounts(x, 3)), "", True, 5)
                                PostCat(NewTransCatID, NewTransID, pblArchiveCatID, CDec(Accounts(x, 3) * -1))
                            Case pblOtherDebtActID
                                PostTr(NewTransID, "Expense", ArchiveTo.AddDays(-1), "Archived balance - " & Accounts(x, 1), "")
                                PostAc(NewTransActID, NewTransID, CInt(Accounts(x, 0)), CDec(Accounts(x, 3)), "", True, 5)
                                PostCat(NewTransCatID, NewTransID, pblArchiveCatID, CDec(Accounts(x, 3) * -1))
                            Case pblReceivablesActID
                                PostTr(NewTransID, "Expense", ArchiveTo.AddDays(-1), "Archived balance - " & Accounts(x, 1), "")
                                PostAc(NewTransActID, NewTransID, CInt(Accounts(x, 0)), CDec(Accounts(x, 3)), "", True, 5)
                                PostCat(NewTransCatID, NewTransID, pblArchiveCatID, CDec(Accounts(x, 3) * -1))
                            Case pblChkDelActID
                                PostTr(NewTransID, "Expense", ArchiveTo.AddDays(-1), "Archived balance - " & Accounts(x, 1), "")
                                PostAc(NewTransActID, NewTransID, CInt(Accounts(x, 0)), CDec(Accounts(x, 3)), "", True, 5)
                                PostCat(NewTransCatID, NewTransID, pblArchiveCatID, CDec(Accounts(x, 3) * -1))
                            Case pblCrdDelActID
                                PostTr(NewTransID, "Expense", ArchiveTo.AddDays(-1), "Archived balance - " & Accounts(x, 1), "")
                                PostAc(NewTransActID, NewTransID, CInt(Accounts(x, 0)), CDec(Accounts(x, 3)), "", True, 5)
                                PostCat(NewTransCatID, NewTransID, pblArchiveCatID, CDec(Accounts(x, 3) * -1))
                        End Select
                End Select

                NewTransID = NewTransID + 1
                NewTransActID = NewTransActID + 1
                NewTransCatID = NewTransCatID + 1
            End If
            pbrArchProgress.PerformStep()
        Next

        'Post a new closing posting for each category
        Dim TrName As String
        For x = 0 To Categories.GetUpperBound(0)
            ' Allotments before the cutoff were deleted above. Their total is reposted as a single
            ' allotment the day before the cutoff.
            If CDec(Categories(x, 4)) <> 0 Then
                PostAllotment(CInt(Categories(x, 0)), ArchiveTo.AddDays(-1), CDec(Categories(x, 4)), 5)
            End If
            If CDec(Categories(x, 3)) <> 0 Then
                ' Categories of type Income get no closing transaction.
                If Not Categories(x, 2) = "Income" Then
                    Select Case Categories(x, 0)
                        Case pblIncomeCatID
                            'This code handles the archived balance for the Unbudgeted income category.  We need it to balance
                            'but changing it to an expense would result in a negative balance in this category
                            TrName = "Archived Income"
                            ' The account closings above already restore every account, Cash too, so
                            ' the Cash line of a category closing carries 0.
                            PostTr(NewTransID, "Income", ArchiveTo.AddDays(-1), TrName, "")
                            PostAc(NewTransActID, NewTransID, pblCashActID, 0, "", True, 5)
                            PostCat(NewTransCatID, NewTransID, CInt(Categories(x, 0)), CDec(Categories(x, 3)))
                        Case Else
                            'This code handles the archived balance for all categories except the Unbudgeted Income category
                            'It simply posts an expense transaction to zero out the balance of the category, with a
                            'Cash line of 0
                            TrName = "Archived expenses - " & Categories(x, 1)
                            ' For example, a balance of 120.00 posts +120.00 to the category and
                            ' 0 to Cash.
                            PostTr(NewTransID, "Expense", ArchiveTo.AddDays(-1), TrName, "")
                            PostAc(NewTransActID, NewTransID, pblCashActID, 0, "", True, 5)
                            PostCat(NewTransCatID, NewTransID, CInt(Categories(x, 0)), CDec(Categories(x, 3)))
                    End Select
                    NewTransID = NewTransID + 1
                    NewTransActID = NewTransActID + 1
                    NewTransCatID = NewTransCatID + 1
                End If
            End If
            pbrArchProgress.PerformStep()
        Next

        Me.Cursor = Cursors.Default
        MsgBox("All transactions prior to " & Format(ArchiveTo, "M/d/yyyy") _
               & " in budget version " & pblVersionName _
               & " have been archived to the following text file:" & vbCr _
               & vbCr & FileName & vbCr _
               & vbCr & "The file can be opened in spreadsheet programs like Excel and text programs like Word or Notepad.", MsgBoxStyle.OkOnly, "Archive complete")
        DialogResult = DialogResult.OK
        Me.Close()
    End Sub


    Private Sub txbDate_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txbDate.Leave
        ' Valid text is rewritten as M/d/yyyy. Invalid text shows a message and returns focus to
        ' the box.
        If IsDate(txbDate.Text) Then
            'Facilitates the entry of date from a calculator or makes it look more like we want on the screen
            txbDate.Text = Format(CDate(txbDate.Text), "M/d/yyyy")
        Else
            MsgBox("You must enter a valid date.", MsgBoxStyle.OkOnly, "Invalid entry")
            txbDate.Focus()
            Exit Sub
        End If
    End Sub
End Class
