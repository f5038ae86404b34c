''' <summary>
''' Shared data and settings routines for the budget program: they read and write the budget
''' database through the single module-level connection pblConnectionObject, and they read and
''' rewrite line-based settings files. Most database routines open that connection, run one or more
''' OleDb commands and close it again. The balance and total functions (CategoryBal, AccountBal,
''' TotalChecking, TotalCredit, TotalBudget, BudgetedUndistributed) run on it without opening it, so
''' callers must open it first. GetSpecialIDs must run before the list builders and TotalCredit,
''' because they filter on the special account and category IDs it stores in module-level globals. A
''' transaction is stored as a Transactions row from PostTr plus Trans_Account and Trans_Category
''' rows from PostAc and PostCat that refer to it by Trans_ID, with IDs taken from GetNewID, and
''' settings records are lines of the form &gt;Type&gt;Version&gt;Data&gt; with the type padded to
''' 14 characters.
''' </summary>
Module PublicRoutines

    ''' <summary>
    ''' Looks up the IDs of ten special accounts and categories by their fixed names and stores them
    ''' in module-level globals that later queries filter on. A missing row raises no error here,
    ''' because ExecuteScalar then returns Nothing. Any exception from opening the connection or
    ''' running a lookup, such as a file without these tables, shows a fatal message and ends the
    ''' application.
    ''' </summary>
    Sub GetSpecialIDs()

        'Retrieve the IDs of needed special categories and accounts

        Try

            ' The connection is opened once and reused for all ten lookups; it is closed only on
            ' the success path, since the failure path ends the process.
            pblConnectionObject.Open()


            ' ExecuteScalar keeps only the first column of the first returned row, so if several
            ' Special rows shared a name, only one of their IDs would be stored.
            Dim commOTable As New OleDb.OleDbCommand("SELECT Act_ID FROM Accounts WHERE Type = 'Special' AND Name = 'Receivables'", pblConnectionObject)
            pblReceivablesActID = commOTable.ExecuteScalar()

            commOTable = New OleDb.OleDbCommand("SELECT Act_ID FROM Accounts WHERE Type = 'Special' AND Name = 'Other Debt'", pblConnectionObject)
            pblOtherDebtActID = commOTable.ExecuteScalar()

            commOTable = New OleDb.OleDbCommand("SELECT Act_ID FROM Accounts WHERE Type = 'Special' AND Name = 'Cash'", pblConnectionObject)
            pblCashActID = commOTable.ExecuteScalar()

            commOTable = New OleDb.OleDbCommand("SELECT CatInc_ID FROM Categories WHERE Type = 'Special' AND Name = 'Income'", pblConnectionObject)
            pblIncomeCatID = commOTable.ExecuteScalar()

            commOTable = New OleDb.OleDbCommand("SELECT CatInc_ID FROM Categories WHERE Type = 'Special' AND Name = 'Loan'", pblConnectionObject)
            pblLoanCatID = commOTable.ExecuteScalar()

            commOTable = New OleDb.OleDbCommand("SELECT CatInc_ID FROM Categories WHERE Type = 'Special' AND Name = 'Debt Payment'", pblConnectionObject)
            pblDebtPayCatID = commOTable.ExecuteScalar()

            commOTable = New OleDb.OleDbCommand("SELECT CatInc_ID FROM Categories WHERE Type = 'Special' AND Name = 'Free'", pblConnectionObject)
            pblFreeCatID = commOTable.ExecuteScalar()

            commOTable = New OleDb.OleDbCommand("SELECT Act_ID FROM Accounts WHERE Type = 'Special' AND Name = 'Checking Deleted'", pblConnectionObject)
            pblChkDelActID = commOTable.ExecuteScalar()

            commOTable = New OleDb.OleDbCommand("SELECT Act_ID FROM Accounts WHERE Type = 'Special' AND Name = 'Credit Deleted'", pblConnectionObject)
            pblCrdDelActID = commOTable.ExecuteScalar()

            commOTable = New OleDb.OleDbCommand("SELECT CatInc_ID FROM Categories WHERE Type = 'Special' AND Name = 'Archive'", pblConnectionObject)
            pblArchiveCatID = commOTable.ExecuteScalar()

            pblConnectionObject.Close()

        Catch ex As Exception

            ' The message and End make up the only error handling here: End stops the whole
            ' application at once, so the caller never continues after a failed lookup.
            MsgBox("Invalid database file selected." & Chr(13) & "You must relaunch the application and select a database file formatted by 3D Budget.  If none exist, relaunch the application and initialize a new budget version." & Chr(13) & Chr(13) & _
                   "Warning!  Be careful when deleting this file from the 3D Budget version list.  The selected file will be deleted from your hard-drive and placed in the recycle bin unless you rename it or move it to a different hard-drive location BEFORE deleting it from the version list.", MsgBoxStyle.Critical, "DB file error")

            End

        End Try

    End Sub

    ''' <summary>
    ''' Inserts one Allotments row for a category with a new ID from GetNewID and links it to
    ''' transaction tid. CategoryBal and TotalBudget add allotment amounts to a category's available
    ''' balance, so a positive Amount raises it. GetNewID is called before the connection is opened
    ''' here because GetNewID opens and closes the same connection itself.
    ''' </summary>
    Public Sub PostAllotment(ByVal CatIncID As Integer, ByVal aDate As Date, ByVal Amount As Decimal, ByVal tid As Integer)
        '*************************************************
        'Purpose:  Post new Budget allotment
        '*************************************************

        'Create transaction record for the allotment

        'Get an ID for the transaction
        Dim AllocID As Integer = GetNewID("Allotments")

        ' OleDb binds parameters by position, not by name, so the AddWithValue calls below must
        ' stay in the same order as the placeholders in VALUES; that is also why the lower-case
        ' @amount still lands on @Amount.
        Dim commOTable As New OleDb.OleDbCommand("INSERT INTO Allotments (Allotment_ID, CatInc_ID, AlDate, Amount, Trans_ID) " & _
                "VALUES(@AllotID,@CatIncID,@aDate,@Amount,@TransID)", pblConnectionObject)
        commOTable.Parameters.AddWithValue("@AllotID", AllocID).OleDbType = OleDb.OleDbType.Integer
        commOTable.Parameters.AddWithValue("@CatIncID", CatIncID).OleDbType = OleDb.OleDbType.Integer
        commOTable.Parameters.AddWithValue("@aDate", aDate).OleDbType = OleDb.OleDbType.Date
        commOTable.Parameters.AddWithValue("@amount", Amount).OleDbType = OleDb.OleDbType.Currency
        commOTable.Parameters.AddWithValue("@TransID", tid).OleDbType = OleDb.OleDbType.Integer
        ' The connection is opened only around the insert; calling this while the shared
        ' connection is already open makes Open throw.
        pblConnectionObject.Open()
        commOTable.ExecuteNonQuery()
        pblConnectionObject.Close()

    End Sub

    ''' <summary>
    ''' Writes the header row of a transaction under the caller's ID, normally taken from
    ''' GetNewID("Transactions"). IsDeleted starts False, so the balance queries that filter on
    ''' IsDeleted = False count the transaction at once. Its account and category lines are posted
    ''' separately through PostAc and PostCat with the same Trans_ID.
    ''' </summary>
    Public Sub PostTr(ByVal tID As Integer, ByVal tType As String, ByVal tDate As Date, ByVal tDesc As String, ByVal FI_TID As String)
        '*************************************************
        'Purpose:  Post new transaction in Transactions Table
        '*************************************************

        Dim commOTable As New OleDb.OleDbCommand("INSERT INTO Transactions (Trans_ID, Type, TrDate, Description, IsDeleted, Created, Modified, FI_TID) " & _
                "VALUES(@Trans_ID,@Type,@tDate,@Description,@IsDeleted,@Created,@Modified,@FI_TID)", pblConnectionObject)

        commOTable.Parameters.AddWithValue("@Trans_ID", tID).OleDbType = OleDb.OleDbType.Integer
        ' Type, Description and FI_TID are added without an explicit OleDbType, so their type is
        ' inferred from the String value passed in.
        commOTable.Parameters.AddWithValue("@Type", tType)
        commOTable.Parameters.AddWithValue("@tDate", tDate).OleDbType = OleDb.OleDbType.Date
        commOTable.Parameters.AddWithValue("@Description", tDesc)
        commOTable.Parameters.AddWithValue("@IsDeleted", False).OleDbType = OleDb.OleDbType.Boolean
        ' Created and Modified both take Today, the current date with no time of day.
        commOTable.Parameters.AddWithValue("@Created", Today()).OleDbType = OleDb.OleDbType.Date
        commOTable.Parameters.AddWithValue("@Modified", Today()).OleDbType = OleDb.OleDbType.Date
        commOTable.Parameters.AddWithValue("@FI_TID", FI_TID)

        pblConnectionObject.Open()
        commOTable.ExecuteNonQuery()
        pblConnectionObject.Close()

    End Sub

    ''' <summary>
    ''' Adds one account line to a transaction. tAmnt is the signed amount that AccountBal,
    ''' TotalChecking and TotalCredit sum for the account, tTrck fills CheckNum, and tIDCat is
    ''' stored as Cat_Trans_ID. tIDAcc is the row's own ID, normally from GetNewID("Trans_Account"),
    ''' and the connection must be closed when this is called because it opens it itself.
    ''' </summary>
    Public Sub PostAc(ByVal tIDAcc As Integer, ByVal tID As Integer, ByVal tActID As Integer, ByVal tAmnt As Decimal, ByVal tTrck As String, ByVal tVerf As Boolean, ByVal tIDCat As Integer)
        '*************************************************
        'Purpose:  Post account record in Trans_Accounts Table for the new transaction
        '*************************************************

        Dim commOTable As New OleDb.OleDbCommand("INSERT INTO Trans_Account (Acc_Trans_ID, Trans_ID, Act_ID, Amount, CheckNum, IsVerified, Cat_Trans_ID) " & _
                "VALUES(@AccTID,@TID,@AccID,@Amount,@CheckNum,@IsVerified,@CatTrID)", pblConnectionObject)

        commOTable.Parameters.AddWithValue("@AccTID", tIDAcc).OleDbType = OleDb.OleDbType.Integer
        commOTable.Parameters.AddWithValue("@TID", tID).OleDbType = OleDb.OleDbType.Integer
        commOTable.Parameters.AddWithValue("@AccID", tActID).OleDbType = OleDb.OleDbType.Integer
        commOTable.Parameters.AddWithValue("@Amount", tAmnt).OleDbType = OleDb.OleDbType.Currency
        commOTable.Parameters.AddWithValue("@CheckNum", tTrck)
        commOTable.Parameters.AddWithValue("@IsVerified", tVerf).OleDbType = OleDb.OleDbType.Boolean
        commOTable.Parameters.AddWithValue("@CatTrID", tIDCat).OleDbType = OleDb.OleDbType.Integer
        pblConnectionObject.Open()
        commOTable.ExecuteNonQuery()
        pblConnectionObject.Close()

    End Sub

    ''' <summary>
    ''' Adds one category line to a transaction. CategoryBal subtracts the sum of these amounts from
    ''' the category's allotments, so a positive tAmnt spends from the category and a negative one,
    ''' as for a refund, restores it. tIDCat is the row ID, normally from
    ''' GetNewID("Trans_Category").
    ''' </summary>
    Public Sub PostCat(ByVal tIDCat As Integer, ByVal tID As Integer, ByVal tCatID As Integer, ByVal tAmnt As Decimal)
        '*************************************************
        'Purpose:  Post category record in Trans_Category Table for new transaction
        '*************************************************

        Dim commOTable As New OleDb.OleDbCommand("INSERT INTO Trans_Category (Cat_Trans_ID, Trans_ID, CatInc_ID, Amount) " & _
                "VALUES(@CatTrID,@TrID,@CatIncID,@Amnt)", pblConnectionObject)

        commOTable.Parameters.AddWithValue("@CatTrID", tIDCat).OleDbType = OleDb.OleDbType.Integer
        commOTable.Parameters.AddWithValue("@TrID", tID).OleDbType = OleDb.OleDbType.Integer
        commOTable.Parameters.AddWithValue("@CatIncID", tCatID).OleDbType = OleDb.OleDbType.Integer
        commOTable.Parameters.AddWithValue("@Amnt", tAmnt).OleDbType = OleDb.OleDbType.Currency

        pblConnectionObject.Open()
        commOTable.ExecuteNonQuery()
        pblConnectionObject.Close()

    End Sub

    ''' <summary>Removes a panel's run-time controls and disposes them, so their window handles do not pile up on each rebuild.</summary>
    Sub ClearAndDisposeControls(ByVal pnl As System.Windows.Forms.Control)
        ' The children are copied into an array first because disposing a control removes it from
        ' its parent's collection, which would change Controls while it was being enumerated. For
        ' an empty panel the array has upper bound -1, so it is empty and the loop does nothing.
        Dim removed(pnl.Controls.Count - 1) As System.Windows.Forms.Control
        pnl.Controls.CopyTo(removed, 0)
        ' Clear detaches every child at once; after this only the array still refers to them for
        ' the disposal loop.
        pnl.Controls.Clear()
        For Each ctl As System.Windows.Forms.Control In removed
            ctl.Dispose()
        Next
    End Sub

    ''' <summary>True when the text is a number that CInt takes, as a transaction ID must be.</summary>
    Public Function IsTransID(ByVal Text As String) As Boolean
        ' IsNumeric is tested first, so CDbl is only reached for numeric text. The value is
        ' rounded before the range test because CInt rounds too: "12.6" becomes 13 and passes,
        ' while "3000000000" is above Integer.MaxValue and fails here instead of overflowing in
        ' CInt.
        Return IsNumeric(Text) AndAlso Math.Round(CDbl(Text)) >= Integer.MinValue AndAlso Math.Round(CDbl(Text)) <= Integer.MaxValue
    End Function

    ''' <summary>
    ''' Lets the user confirm or replace a transaction ID in a dialog, checks that a Transactions
    ''' row exists for it, then opens the change form. It returns True only when the change form
    ''' reports VerifChanged. Cancelling the ID dialog or entering an unknown ID returns False, and
    ''' closing the change form without that flag falls through to the function's default value,
    ''' False.
    ''' </summary>
    Public Function ChangeTransaction(ByVal TransID As Integer) As Boolean
        '*************************************************
        'Purpose:  Edit a transaction
        '*************************************************

        'Make sure the Transaction ID is valid
        Dim NewIDEntry As New ChangeTransIDEntry(TransID)
        NewIDEntry.ShowDialog()
        If NewIDEntry.DialogResult = DialogResult.OK Then
            ' From here on the ID is the one the dialog returns, so the existence check uses the
            ' user's final entry rather than the argument.
            TransID = NewIDEntry.TID


            Dim commOTable As New OleDb.OleDbCommand("SELECT COUNT(*) FROM Transactions WHERE Trans_ID = @TransID", pblConnectionObject)
            commOTable.Parameters.AddWithValue("@TransID", TransID).OleDbType = OleDb.OleDbType.Integer
            pblConnectionObject.Open()
            ' The COUNT result is compared with 0 to tell whether the ID exists; the connection is
            ' closed on both branches before any message or form is shown.
            If commOTable.ExecuteScalar = 0 Then
                MsgBox("No transactions match that ID.")
                pblConnectionObject.Close()
                Return False
            Else

                pblConnectionObject.Close()

                Dim NewTransForm As New TransChange
                ' GetInput is given the ID before ShowDialog so the form holds its transaction
                ' before it is shown modally.
                NewTransForm.GetInput(TransID)
                NewTransForm.ShowDialog()

                If NewTransForm.VerifChanged Then Return True

            End If
        Else
            Return False

        End If

    End Function

    ''' <summary>
    ''' Returns the next unused ID for a table as one more than the current maximum, or a start
    ''' value when there is no maximum. With Trans_IDs up to 1057 it returns 1058; on an empty
    ''' Transactions table MAX is Null and it returns 1001. For Categories and Accounts the maximum
    ''' is taken only over Income/Expense or Checking/Credit rows, so user-made rows start at 201
    ''' and Special rows are left out of the maximum. An unknown table name shows a message and
    ''' returns 0 without querying.
    ''' </summary>
    Public Function GetNewID(ByVal Table As String) As Integer
        'Get an ID that has not been used yet in the Tabel/Field

        Dim StartVal As Integer
        Dim commOTable As OleDb.OleDbCommand


        Select Case Table
            Case "Transactions"
                commOTable = New OleDb.OleDbCommand("SELECT MAX(Trans_ID) AS MaxID FROM Transactions", pblConnectionObject)
                StartVal = 1001
            Case "Trans_Account"
                commOTable = New OleDb.OleDbCommand("SELECT MAX(Acc_Trans_ID) AS MaxID FROM Trans_Account", pblConnectionObject)
                StartVal = 1001
            Case "Trans_Category"
                commOTable = New OleDb.OleDbCommand("SELECT MAX(Cat_Trans_ID) AS MaxID FROM Trans_Category", pblConnectionObject)
                StartVal = 1001
            Case "Allotments"
                commOTable = New OleDb.OleDbCommand("SELECT MAX(Allotment_ID) AS MaxID FROM Allotments", pblConnectionObject)
                StartVal = 1001
            Case "Categories"
                commOTable = New OleDb.OleDbCommand("SELECT MAX(CatInc_ID) AS MaxID FROM Categories WHERE Type = 'Income' OR Type = 'Expense'", pblConnectionObject)
                StartVal = 201
            Case "Accounts"
                commOTable = New OleDb.OleDbCommand("SELECT MAX(Act_ID) AS MaxID FROM Accounts WHERE Type = 'Checking' OR Type = 'Credit'", pblConnectionObject)
                StartVal = 201
            Case "Reconciliations"
                commOTable = New OleDb.OleDbCommand("SELECT MAX(Recon_ID) AS MaxID FROM Reconciliations", pblConnectionObject)
                StartVal = 1001
            Case Else
                MsgBox("Unhandled table", , "MaxID Error")
                ' Exit Function leaves GetNewID at its default value of 0.
                Exit Function
        End Select

        Dim oVal As Object
        pblConnectionObject.Open()
        oVal = commOTable.ExecuteScalar
        pblConnectionObject.Close()

        ' MAX over no rows yields DBNull rather than Nothing, which is why the test is against
        ' DBNull.Value.
        If oVal Is DBNull.Value Then
            GetNewID = StartVal
        Else
            GetNewID = CInt(oVal) + 1
        End If

    End Function

    ''' <summary>
    ''' Builds a two-dimensional string array for category combo boxes. It lists non-archived
    ''' Expense categories in list order, then non-archived Special categories other than the Income
    ''' and Archive specials. Each row holds the ID as text, the name, and IsPreferred as "True" or
    ''' "False". The special-category filter uses pblIncomeCatID and pblArchiveCatID, so
    ''' GetSpecialIDs must have run first.
    ''' </summary>
    Function CategoryArray() As Array
        '****************************************
        'Purpose:  Create array of all categories for use in forms with Category comboboxes
        '****************************************

        Dim tempPos As Integer

        'Save current list positions in ID and name strings
        pblConnectionObject.Open()

        tempPos = 0

        Dim Cat_CMD As New OleDb.OleDbCommand("SELECT COUNT(*) FROM Categories", pblConnectionObject)
        Dim ICount As Integer = Cat_CMD.ExecuteScalar()

        ' The scratch array is sized from the count of all categories of every type and archive
        ' state, so it always has room for the filtered rows; declaring it with ICount gives
        ' ICount + 1 rows.
        Dim TmpArray(ICount, 2) As String   'Create temporary array sized for the number of categories (actual number may be less if some categories are archived and are not included)

        Dim Expense_Cmd As New OleDb.OleDbCommand("SELECT CatInc_ID, Name, IsPreferred FROM Categories WHERE Type = 'Expense' AND IsArchived = False ORDER BY List_Position", pblConnectionObject)

        ' Rows are written in query order, so expense categories come before the special ones in
        ' the returned list.
        Dim EMP As OleDb.OleDbDataReader = Expense_Cmd.ExecuteReader
        While EMP.Read
            TmpArray(tempPos, 0) = EMP.GetValue(0).ToString()
            TmpArray(tempPos, 1) = EMP.GetString(1)
            TmpArray(tempPos, 2) = EMP.GetBoolean(2).ToString()
            tempPos = tempPos + 1
        End While
        EMP.Close()

        ' The Income and Archive special categories are left out; the two IDs are bound in the
        ' same order as their placeholders appear in the WHERE clause.
        Expense_Cmd = New OleDb.OleDbCommand("SELECT CatInc_ID, Name, IsPreferred FROM Categories WHERE Type = 'Special' AND IsArchived = False AND CatInc_ID <> @IncomeID AND CatInc_ID <> @ArchiveID ORDER BY List_Position", pblConnectionObject)
        Expense_Cmd.Parameters.AddWithValue("@IncomeID", pblIncomeCatID).OleDbType = OleDb.OleDbType.Integer
        Expense_Cmd.Parameters.AddWithValue("@ArchiveID", pblArchiveCatID).OleDbType = OleDb.OleDbType.Integer

        EMP = Expense_Cmd.ExecuteReader
        While EMP.Read
            TmpArray(tempPos, 0) = EMP.GetValue(0).ToString()
            TmpArray(tempPos, 1) = EMP.GetString(1)
            TmpArray(tempPos, 2) = EMP.GetBoolean(2).ToString()
            tempPos = tempPos + 1
        End While
        EMP.Close()

        pblConnectionObject.Close()

        ' The result is trimmed to the rows actually read: after 12 rows tempPos is 12 and the
        ' array gets upper bound 11. With no rows the bound is -1, the copy loop does not run, and
        ' an empty array is returned.
        Dim FinalArray(tempPos - 1, 2) As String  'Define new array with number of values determined above
        For tempPos = 0 To FinalArray.GetUpperBound(0)
            FinalArray(tempPos, 0) = TmpArray(tempPos, 0)
            FinalArray(tempPos, 1) = TmpArray(tempPos, 1)
            FinalArray(tempPos, 2) = TmpArray(tempPos, 2)
        Next
        Return FinalArray

    End Function

    ''' <summary>
    ''' Builds the list for the income-source combo box from non-archived Income categories in list
    ''' order. Each row has five columns: ID, name, IsPreferred as "True" or "False", the
    ''' per-allotment amount as text, and the periodicity string. The count used for sizing includes
    ''' archived income categories, so the scratch array always has room, and the result is trimmed
    ''' to the rows read.
    ''' </summary>
    Function IncomeArray() As Array
        '****************************************
        'Purpose:  Create array of all Income Categories for use in forms with source Income Category combobox
        '****************************************

        Dim tempPos As Integer

        tempPos = 0

        pblConnectionObject.Open()
        Dim Cat_Cmd As New OleDb.OleDbCommand("SELECT COUNT(*) FROM Categories WHERE Type = 'Income'", pblConnectionObject)
        Dim ICount As Integer = Cat_Cmd.ExecuteScalar()

        Dim TmpArray(ICount, 4) As String
        Cat_Cmd = New OleDb.OleDbCommand("SELECT CatInc_ID, Name, IsPreferred, Per_Allotment, Periodicity FROM Categories WHERE Type = 'Income' AND IsArchived = False ORDER BY List_Position", pblConnectionObject)

        Dim CMP As OleDb.OleDbDataReader = Cat_Cmd.ExecuteReader
        While CMP.Read
            TmpArray(tempPos, 0) = CMP.GetValue(0).ToString()
            TmpArray(tempPos, 1) = CMP.GetString(1)
            TmpArray(tempPos, 2) = CMP.GetBoolean(2).ToString()
            TmpArray(tempPos, 3) = CMP.GetValue(3).ToString()
            ' GetString needs a non-Null Periodicity in every selected row, because reading a Null
            ' this way throws.
            TmpArray(tempPos, 4) = CMP.GetString(4)

            tempPos = tempPos + 1
        End While
        CMP.Close()
        pblConnectionObject.Close()

        Dim FinalArray(tempPos - 1, 4) As String
        For tempPos = 0 To FinalArray.GetUpperBound(0)
            FinalArray(tempPos, 0) = TmpArray(tempPos, 0)
            FinalArray(tempPos, 1) = TmpArray(tempPos, 1)
            FinalArray(tempPos, 2) = TmpArray(tempPos, 2)
            FinalArray(tempPos, 3) = TmpArray(tempPos, 3)
            FinalArray(tempPos, 4) = TmpArray(tempPos, 4)
        Next
        Return FinalArray

    End Function

    ''' <summary>
    ''' Builds the account combo-box list: Checking accounts, then Credit accounts, then Special
    ''' accounts other than Receivables, each group in list order. The five columns are ID, display
    ''' text, Type, IsPreferred and IsArchived, the last two as "True" or "False". The Receivables
    ''' filter uses pblReceivablesActID, so GetSpecialIDs must have run first.
    ''' </summary>
    Function AccountArray(ByVal NewTrans As Boolean) As Array
        '****************************************
        'Purpose:  Create array of all Accounts for use in forms with Account comboboxes
        '           Except when NewTrans=True, then only archived= false accounts included.
        '****************************************

        Dim tempPos As Integer
        tempPos = 0

        'Save current list positions in ID and name strings
        pblConnectionObject.Open()
        Dim AccountCount As New OleDb.OleDbCommand("SELECT COUNT(*) FROM Accounts", pblConnectionObject)
        Dim ICount As Integer = AccountCount.ExecuteScalar()

        ' Sized from the count of all accounts, so the three filtered groups together always fit.
        Dim TmpArray(ICount, 4) As String
        Dim aName As String

        ' The condition (IsArchived = False OR @NewTr = False) does the archive filtering. With
        ' NewTrans True only unarchived accounts pass; with NewTrans False the second test is true
        ' for every row, so archived accounts are listed too.
        Dim Account_Cmd As New OleDb.OleDbCommand("SELECT Act_ID, Name, Act_Number, Type, IsPreferred, IsArchived FROM Accounts WHERE Type = 'Checking' AND (IsArchived = False OR @NewTr = False) ORDER BY List_Position", pblConnectionObject)
        Account_Cmd.Parameters.AddWithValue("@NewTr", NewTrans).OleDbType = OleDb.OleDbType.Boolean

        Dim AMR As OleDb.OleDbDataReader = Account_Cmd.ExecuteReader
        While AMR.Read

            TmpArray(tempPos, 0) = AMR.GetValue(0).ToString()
            aName = AMR.GetString(1)
            ' The archive marker is appended before padding, so it shares the 41-character name
            ' field; a name longer than 41 characters is not cut and pushes the rest of the text
            ' right.
            If AMR.GetBoolean(5) = True Then aName = aName & "(archived)"
            ' Display text example: name "Main" and number "1234" give "Main" padded to 41
            ' characters followed by "    CHCK  # 1234", which lines up the account numbers in a
            ' fixed-width list. GetString fails on a Null Act_Number.
            TmpArray(tempPos, 1) = aName.PadRight(41) & "    CHCK  # " & AMR.GetString(2)
            TmpArray(tempPos, 2) = AMR.GetString(3)
            TmpArray(tempPos, 3) = AMR.GetBoolean(4).ToString()
            TmpArray(tempPos, 4) = AMR.GetBoolean(5).ToString()
            tempPos = tempPos + 1
        End While
        AMR.Close()

        Account_Cmd = New OleDb.OleDbCommand("SELECT Act_ID, Name, Act_Number, Type, IsPreferred, IsArchived FROM Accounts WHERE Type = 'Credit' AND (IsArchived = False OR @NewTr = False) ORDER BY List_Position", pblConnectionObject)
        Account_Cmd.Parameters.AddWithValue("@NewTr", NewTrans).OleDbType = OleDb.OleDbType.Boolean
        AMR = Account_Cmd.ExecuteReader
        While AMR.Read

            TmpArray(tempPos, 0) = AMR.GetValue(0).ToString()
            aName = AMR.GetString(1)
            If AMR.GetBoolean(5) = True Then aName = aName & "(archived)"
            ' Credit accounts use the same layout with CRED in place of CHCK.
            TmpArray(tempPos, 1) = aName.PadRight(41) & "    CRED  # " & AMR.GetString(2)
            TmpArray(tempPos, 2) = AMR.GetString(3)
            TmpArray(tempPos, 3) = AMR.GetBoolean(4).ToString()
            TmpArray(tempPos, 4) = AMR.GetBoolean(5).ToString()
            tempPos = tempPos + 1
        End While
        AMR.Close()

        ' Special accounts are shown by plain name, with no archive marker or number; Notes is
        ' selected, but only columns 0, 1, 3, 4 and 5 are read.
        Account_Cmd = New OleDb.OleDbCommand("SELECT Act_ID, Name, Notes, Type, IsPreferred, IsArchived FROM Accounts WHERE Type = 'Special' AND (IsArchived = False OR @NewTr = False) AND Act_ID <> @Recvbl ORDER BY List_Position", pblConnectionObject)
        Account_Cmd.Parameters.AddWithValue("@NewTr", NewTrans).OleDbType = OleDb.OleDbType.Boolean
        Account_Cmd.Parameters.AddWithValue("@Recvbl", pblReceivablesActID).OleDbType = OleDb.OleDbType.Integer
        AMR = Account_Cmd.ExecuteReader
        While AMR.Read

            TmpArray(tempPos, 0) = AMR.GetValue(0).ToString()
            TmpArray(tempPos, 1) = AMR.GetString(1)
            TmpArray(tempPos, 2) = AMR.GetString(3)
            TmpArray(tempPos, 3) = AMR.GetBoolean(4).ToString()
            TmpArray(tempPos, 4) = AMR.GetBoolean(5).ToString()
            tempPos = tempPos + 1
        End While

        AMR.Close()
        pblConnectionObject.Close()

        ' Trimmed to the rows read, as in CategoryArray; an empty result has upper bound -1.
        Dim FinalArray(tempPos - 1, 4) As String
        For tempPos = 0 To FinalArray.GetUpperBound(0)
            FinalArray(tempPos, 0) = TmpArray(tempPos, 0)
            FinalArray(tempPos, 1) = TmpArray(tempPos, 1)
            FinalArray(tempPos, 2) = TmpArray(tempPos, 2)
            FinalArray(tempPos, 3) = TmpArray(tempPos, 3)
            FinalArray(tempPos, 4) = TmpArray(tempPos, 4)
        Next
        Return FinalArray

    End Function

    ''' <summary>
    ''' Returns a DataTable of every category of one Type, archived ones included, in list order,
    ''' with each category's current balance. Rows are read first. The Bal column is then filled in
    ''' a second pass, after the reader is closed, by calling CategoryBal on the still-open shared
    ''' connection. ID is typed Single and is converted when passed to CategoryBal's Integer
    ''' parameter.
    ''' </summary>
    Function CategoryTable(ByVal CatType As String) As DataTable

        Dim CTR As DataRow
        Dim CTB As New DataTable("CatTB")
        CTB.Columns.Add("ID", System.Type.GetType("System.Single"))
        CTB.Columns.Add("Name")
        CTB.Columns.Add("Bal", System.Type.GetType("System.Decimal"))
        CTB.Columns.Add("Alloc", System.Type.GetType("System.Decimal"))
        CTB.Columns.Add("Period")
        CTB.Columns.Add("Arch", System.Type.GetType("System.Boolean"))

        ' CatType must match a stored Type value exactly, such as Income or Expense; any other
        ' value returns an empty table.
        Dim CTB_Cmd As New OleDb.OleDbCommand("SELECT CatInc_ID, Name, Per_Allotment, Periodicity, IsArchived FROM Categories WHERE Type = @Type ORDER BY List_Position", pblConnectionObject)
        CTB_Cmd.Parameters.AddWithValue("@Type", CatType)

        pblConnectionObject.Open()
        Dim CTR_Read As OleDb.OleDbDataReader = CTB_Cmd.ExecuteReader

        While CTR_Read.Read

            CTR = CTB.NewRow
            CTR("ID") = CTR_Read.GetValue(0)
            CTR("Name") = CTR_Read.GetString(1)
            ' Alloc takes the raw Per_Allotment value, so a Null there is stored as DBNull in the
            ' Decimal column.
            CTR("Alloc") = CTR_Read.GetValue(2)
            CTR("Period") = CTR_Read.GetString(3)
            CTR("Arch") = CTR_Read.GetBoolean(4)
            CTB.Rows.Add(CTR)

        End While

        CTR_Read.Close()

        ' Iterating DefaultView writes through to the same rows in CTB, and each row costs the two
        ' queries inside CategoryBal.
        For Each DRV As DataRowView In CTB.DefaultView
            DRV("Bal") = CategoryBal(DRV("ID"))
        Next

        ' The connection is closed only after the balance pass because CategoryBal relies on it
        ' being open.
        pblConnectionObject.Close()
        Return CTB

    End Function

    ''' <summary>
    ''' Returns a history table for a ledger grid, listing the transaction lines posted to one
    ''' category whose Trans_ID is greater than Start. Rows with a zero amount are dropped unless
    ''' ShowZeros is True. Amounts are shown negated in TExp, so a posted 45.00 appears as -45.00. A
    ''' deleted transaction shows 0 in TExp, and its original amount, formatted as currency, is
    ''' added to the description in a DELETED note; a second pass fills TAct with an account name
    ''' for each row.
    ''' </summary>
    Function CategoryExpenses(ByVal SelectedCat As Integer, ByVal Start As Integer, ByVal ShowZeros As Boolean) As DataTable


        Dim NewRow As DataRow
        Dim HistTable As New DataTable("HistTB")
        HistTable.Columns.Add("TID", System.Type.GetType("System.Single"))
        HistTable.Columns.Add("TDate", System.Type.GetType("System.DateTime"))
        HistTable.Columns.Add("TDesc")
        HistTable.Columns.Add("TExp", System.Type.GetType("System.Decimal"))
        HistTable.Columns.Add("TAct")

        pblConnectionObject.Open()

        ' There is no ORDER BY, so rows come back in whatever order the database returns them.
        Dim ExpenseDTL As New OleDb.OleDbCommand("SELECT Trans_Category.Trans_ID, Amount, TrDate, Description, IsDeleted FROM Trans_Category INNER JOIN Transactions ON Trans_Category.Trans_ID = Transactions.Trans_ID WHERE CatInc_ID = @CatIncID AND Trans_Category.Trans_ID > @Start", pblConnectionObject)
        ExpenseDTL.Parameters.AddWithValue("@CatIncID", SelectedCat).OleDbType = OleDb.OleDbType.Integer
        ExpenseDTL.Parameters.AddWithValue("@Start", Start).OleDbType = OleDb.OleDbType.Integer

        Dim ExpenseRec As OleDb.OleDbDataReader = ExpenseDTL.ExecuteReader

        While ExpenseRec.Read
            ' Or evaluates both sides. A row is kept when its amount is non-zero or when ShowZeros
            ' asks for all rows, and deleted transactions are judged by the same test.
            If ExpenseRec.GetValue(1) <> 0 Or ShowZeros Then

                NewRow = HistTable.NewRow
                NewRow("TID") = ExpenseRec.GetValue(0)
                NewRow("TDate") = ExpenseRec.GetDateTime(2)
                If ExpenseRec.GetBoolean(4) Then
                    NewRow("TDesc") = ExpenseRec.GetString(3) & " [DELETED - " & Format(ExpenseRec.GetValue(1), "c") & "]"
                    NewRow("TExp") = 0
                Else
                    NewRow("TDesc") = ExpenseRec.GetString(3)
                    NewRow("TExp") = ExpenseRec.GetValue(1) * -1
                End If

                HistTable.Rows.Add(NewRow)
            End If

        End While

        ExpenseRec.Close()

        'For each transaction, find the associated account and add it to Account column of the datagrid
        ExpenseDTL = New OleDb.OleDbCommand("SELECT Name FROM Accounts INNER JOIN Trans_Account ON Accounts.Act_ID = Trans_Account.Act_ID WHERE Trans_ID = @TransID AND Cat_Trans_ID =1", pblConnectionObject)
        For i As Integer = 0 To HistTable.Rows.Count - 1
            ExpenseDTL.Parameters.AddWithValue("@TransID", HistTable.Rows(i)("TID"))
            ' This runs after the reader above has been closed, with the connection still open
            ' from the start of the function.
            HistTable.Rows(i)("TAct") = ExpenseDTL.ExecuteScalar
            ExpenseDTL.Parameters.Clear()
        Next

        pblConnectionObject.Close()

        Return HistTable

    End Function

    ''' <summary>
    ''' Computes a category's balance as its total allotments minus the total of its Trans_Category
    ''' amounts from transactions not marked deleted: allotments of 300 and postings of 120 give
    ''' 180. A sum over no rows is Null and is treated as 0, so a new category returns 0. It runs on
    ''' pblConnectionObject without opening it, so the caller must already have it open, as
    ''' CategoryTable does.
    ''' </summary>
    Function CategoryBal(ByVal CatIncID As Integer) As Decimal
        'Find Balance of budget category

        'Check Transactions to see the remaining balance for this Category/Income
        Dim CB_Cmd As New OleDb.OleDbCommand("SELECT SUM (Amount) FROM Trans_Category INNER JOIN Transactions ON Trans_Category.Trans_ID = Transactions.Trans_ID WHERE CatInc_ID = @CatIncID AND IsDeleted = False", pblConnectionObject)
        CB_Cmd.Parameters.AddWithValue("@CatIncID", CatIncID).OleDbType = OleDb.OleDbType.Integer
        Dim CB_Pexp As Object = CB_Cmd.ExecuteScalar
        If CB_Pexp Is DBNull.Value Then CB_Pexp = 0

        'Check Allotments to see the remaining balance for this Category/Income
        CB_Cmd = New OleDb.OleDbCommand("SELECT SUM (Amount) FROM Allotments WHERE CatInc_ID = @CatIncID", pblConnectionObject)
        CB_Cmd.Parameters.AddWithValue("@CatIncID", CatIncID).OleDbType = OleDb.OleDbType.Integer
        Dim CB_Allo As Object = CB_Cmd.ExecuteScalar
        If CB_Allo Is DBNull.Value Then CB_Allo = 0

        ' CDec turns the Object results, which are 0 or the database sums, into Decimal before
        ' subtracting.
        CategoryBal = CDec(CB_Allo) - CDec(CB_Pexp)

    End Function

    ''' <summary>
    ''' Returns an account's balance as the sum of its Trans_Account amounts from non-deleted
    ''' transactions, or 0 when there are none. The connection must already be open, and the Object
    ''' result is converted to Decimal on return.
    ''' </summary>
    Function AccountBal(ByVal ActID As Integer) As Decimal

        'Check Transactions to see the remaining balance for this account

        Dim CB_Cmd As New OleDb.OleDbCommand("SELECT SUM (Amount) FROM Trans_Account INNER JOIN Transactions ON Trans_Account.Trans_ID = Transactions.Trans_ID WHERE Act_ID = @ActID AND IsDeleted = False", pblConnectionObject)
        CB_Cmd.Parameters.AddWithValue("@ActID", ActID).OleDbType = OleDb.OleDbType.Integer
        Dim CB_Tot As Object = CB_Cmd.ExecuteScalar
        If CB_Tot Is DBNull.Value Then CB_Tot = 0

        Return CB_Tot

    End Function

    ''' <summary>
    ''' Sums the amounts of all account lines on Checking accounts from non-deleted transactions,
    ''' returning 0 when there are none; the connection must already be open.
    ''' </summary>
    Function TotalChecking() As Decimal

        'Check Transactions to see the remaining balance of all checking accounts

        Dim CB_Cmd As New OleDb.OleDbCommand("SELECT SUM (Trans_Account.Amount) FROM (Trans_Account INNER JOIN Accounts ON Trans_Account.Act_ID = Accounts.Act_ID) INNER JOIN Transactions ON Trans_Account.Trans_ID = Transactions.Trans_ID WHERE Accounts.Type = 'Checking' AND Transactions.IsDeleted = False", pblConnectionObject)
        Dim CB_Tot As Object = CB_Cmd.ExecuteScalar
        If CB_Tot Is DBNull.Value Then CB_Tot = 0

        Return CB_Tot

    End Function

    ''' <summary>
    ''' Sums the amounts on Credit accounts plus the special Other Debt account, then flips the
    ''' sign, so a raw sum of -250 is reported as 250 and an empty sum stays 0. It uses
    ''' pblOtherDebtActID from GetSpecialIDs and needs the connection already open.
    ''' </summary>
    Function TotalCredit() As Decimal

        'Check Transactions to see the remaining balance for all credit accounts

        Dim CB_Cmd As New OleDb.OleDbCommand("SELECT SUM (Trans_Account.Amount) FROM (Trans_Account INNER JOIN Accounts ON Trans_Account.Act_ID = Accounts.Act_ID) INNER JOIN Transactions ON Trans_Account.Trans_ID = Transactions.Trans_ID WHERE (Accounts.Type = 'Credit' OR Accounts.Act_ID = @ActID) AND Transactions.IsDeleted = False", pblConnectionObject)
        ' No OleDbType is set here, so the parameter type follows the type of the global's value.
        CB_Cmd.Parameters.AddWithValue("@ActID", pblOtherDebtActID)
        Dim CB_Tot As Object = CB_Cmd.ExecuteScalar
        If CB_Tot Is DBNull.Value Then CB_Tot = 0 Else CB_Tot = CB_Tot * -1

        Return CB_Tot

    End Function

    ''' <summary>
    ''' Gives the remaining budget over all Expense categories: total Expense allotments minus total
    ''' Expense category postings from non-deleted transactions. With 2000 allotted and 1500 posted
    ''' it returns 500, and a Null sum counts as 0. The connection must already be open.
    ''' </summary>
    Function TotalBudget() As Decimal
        'Calculate total Budget Balance

        'Check Transactions to see the total spent for all Expense categories

        Dim CB_Cmd As New OleDb.OleDbCommand("SELECT SUM (Trans_Category.Amount) FROM (Trans_Category INNER JOIN Categories ON Trans_Category.CatInc_ID = Categories.CatInc_ID) INNER JOIN Transactions ON Trans_Category.Trans_ID = Transactions.Trans_ID WHERE Categories.Type = 'Expense' AND Transactions.IsDeleted = False", pblConnectionObject)
        Dim CB_Pexp As Object = CB_Cmd.ExecuteScalar
        If CB_Pexp Is DBNull.Value Then CB_Pexp = 0

        'Check Transactions to see the total budgeted remaining balance for all Expense categories

        CB_Cmd = New OleDb.OleDbCommand("SELECT SUM (Amount) FROM Allotments INNER JOIN Categories ON Allotments.CatInc_ID = Categories.CatInc_ID WHERE Type = 'Expense'", pblConnectionObject)
        Dim CB_Allo As Object = CB_Cmd.ExecuteScalar
        If CB_Allo Is DBNull.Value Then CB_Allo = 0

        TotalBudget = CDec(CB_Allo) - CDec(CB_Pexp)

    End Function

    ''' <summary>
    ''' Returns a two-element Object array: index 0 is the total allotted to Income categories and
    ''' index 1 the total allotted to Expense categories, each 0 when there are none. Income
    ''' allotments of 3000 and expense allotments of 2200 give {3000, 2200}. Both queries need the
    ''' connection already open.
    ''' </summary>
    Function BudgetedUndistributed() As Array
        'Calculate Budgeted and Undistributed Budget Balance

        Dim BU_Array(1) As Object
        Dim BU_CMD As OleDb.OleDbCommand

        'Get Total Budgeted = total income allocated
        BU_CMD = New OleDb.OleDbCommand("SELECT SUM (Amount) FROM Allotments INNER JOIN Categories ON Allotments.CatInc_ID = Categories.CatInc_ID WHERE Type = 'Income'", pblConnectionObject)
        BU_Array(0) = BU_CMD.ExecuteScalar
        If BU_Array(0) Is DBNull.Value Then BU_Array(0) = 0

        'Check allotments (to Expense accounts) to see the total amount currently budgeted to expense categories
        BU_CMD = New OleDb.OleDbCommand("SELECT SUM (Amount) FROM Allotments INNER JOIN Categories ON Allotments.CatInc_ID = Categories.CatInc_ID WHERE Type = 'Expense'", pblConnectionObject)
        BU_Array(1) = BU_CMD.ExecuteScalar
        If BU_Array(1) Is DBNull.Value Then BU_Array(1) = 0

        Return BU_Array

    End Function

    ''' <summary>
    ''' Compares a checksum derived from RKey with the sum of the character codes at zero-based
    ''' positions 1, 9, 12 and 22 of Lic. RKey must parse as an integer and Lic needs at least 23
    ''' characters, or CInt or the indexer throws. The division is floating-point and Floor drops
    ''' the fraction: RKey "1100" gives 1100 / 55 + 178 = 198.
    ''' </summary>
    Function CheckLicense(ByVal RKey As String, ByVal Lic As String) As Boolean

        Dim CheckSum As Integer
        CheckSum = Math.Floor(CInt(RKey) / 55 + 178)

        ' AscW reads the UTF-16 code of each character, and the four codes are added as plain
        ' integers.
        If AscW(Lic(1)) + AscW(Lic(9)) + AscW(Lic(12)) + AscW(Lic(22)) = CheckSum Then Return True Else Return False

    End Function

    ''' <summary>
    ''' Stores a password with every character shifted up by 2, so "abc" becomes "cde" and an empty
    ''' password stays empty. If the database version from GetDBVers is below 2.2, it goes into the
    ''' user configuration file as a level 3 record with type Crystal and version Vers. Otherwise it
    ''' goes into the Vitals row whose Characteristic is Crystal, and DBConn is opened and closed
    ''' here for that case.
    ''' </summary>
    Public Sub SavePassword(ByVal Vers As String, ByVal DBConn As OleDb.OleDbConnection, ByVal Psw As String)
        'Save users password used for ODBC connections.  Add 2 to ASCII code of every character to prevent access of this data in the user configuration file

        Dim i As Integer
        Dim enPsw As String
        If Psw = "" Then
            enPsw = ""
        Else
            For i = 0 To Psw.Length - 1
                ' Chr and Asc work through the system ANSI code page; GetPassword reverses the
                ' shift by subtracting 2.
                enPsw = enPsw + Chr(Asc(Psw.Chars(i)) + 2)
            Next
        End If


        Dim DBVers As String = GetDBVers(DBConn)

        ' CDec needs the version text to parse as a decimal under the current culture.
        If CDec(DBVers) < 2.2 Then
            UpdateSettingsFile("Crystal", Vers, enPsw, 3, False, pblUsrConfigFile)
        Else
            'Check if Password exist in Vitals table of database
            Dim commOTable As OleDb.OleDbCommand
            Dim RCount As Integer

            ' Counting first and then choosing update or insert keeps a single Crystal row in
            ' Vitals when this routine is the one writing it.
            commOTable = New OleDb.OleDbCommand("SELECT COUNT(*) FROM Vitals WHERE Characteristic = 'Crystal'", DBConn)
            DBConn.Open()
            RCount = commOTable.ExecuteScalar

            If RCount > 0 Then  'Exists, so need to update

                commOTable = New OleDb.OleDbCommand("UPDATE Vitals SET Val = @Pass WHERE Characteristic = 'Crystal'", DBConn)

                commOTable.Parameters.AddWithValue("@Pass", enPsw)

                commOTable.ExecuteNonQuery()

            Else   'Does not exist so need to insert

                ' Characteristic is a literal in the SQL, so only @Pass is bound.
                commOTable = New OleDb.OleDbCommand("INSERT INTO Vitals (Characteristic,Val) VALUES('Crystal',@Pass)", DBConn)
                commOTable.Parameters.AddWithValue("@Pass", enPsw)
                commOTable.ExecuteNonQuery()

            End If
            DBConn.Close()

        End If

    End Sub

    ''' <summary>
    ''' Reads back the password saved by SavePassword from the place chosen by the same 2.2 version
    ''' test, then shifts each character down by 2, so "cde" becomes "abc". A missing settings
    ''' record, a missing Vitals row or an empty value all yield an empty string.
    ''' </summary>
    Public Function GetPassword(ByVal Vers As String, ByVal DBConn As OleDb.OleDbConnection) As String
        'Saved users password used for ODBC connections.  Adds 2 to ASCII code of every character to prevent access of this data in the user configuration file

        Dim i As Integer
        Dim enPsw, dePsw As String
        Dim DBVers As String = GetDBVers(DBConn)

        If CDec(DBVers) < 2.2 Then
            enPsw = ReadSettingsFile("Crystal", Vers, 3, pblUsrConfigFile)
        Else
            Dim commOTable As OleDb.OleDbCommand
            Dim oVar As Object
            commOTable = New OleDb.OleDbCommand("SELECT Val FROM Vitals WHERE Characteristic = 'Crystal'", DBConn)
            DBConn.Open()
            oVar = commOTable.ExecuteScalar
            DBConn.Close()

            ' ExecuteScalar returns Nothing when no Vitals row matches. A Null Val comes back as
            ' DBNull, whose ToString is an empty string, so both cases end up empty.
            If oVar Is Nothing Then
                enPsw = ""
            Else
                enPsw = oVar.ToString()

            End If

        End If

        If enPsw = "" Then
            dePsw = ""
        Else
            For i = 0 To enPsw.Length - 1
                dePsw = dePsw + Chr(Asc(enPsw.Chars(i)) - 2)
            Next
        End If

        Return dePsw

    End Function

    ''' <summary>
    ''' Counts the rows in Categories or Accounts whose Name equals the given name, across every
    ''' type and archive state; a result of 0 means the name is unused in that table.
    ''' </summary>
    Function DuplicateNames(ByVal Table As String, ByVal Name As String) As Integer
        'Return number of duplicate names for an Account or Budget category

        Dim commOTable As OleDb.OleDbCommand = Nothing
        Dim RCount As Integer = 0

        Select Case Table
            Case "Categories"
                commOTable = New OleDb.OleDbCommand("SELECT COUNT(*) FROM Categories WHERE Name = @Name", pblConnectionObject)
            Case "Accounts"
                commOTable = New OleDb.OleDbCommand("SELECT COUNT(*) FROM Accounts WHERE Name = @Name", pblConnectionObject)
        End Select
        commOTable.Parameters.AddWithValue("@Name", Name)
        pblConnectionObject.Open()
        RCount = commOTable.ExecuteScalar
        pblConnectionObject.Close()
        Return RCount

    End Function

    ''' <summary>
    ''' Inserts a new, unarchived account with the caller's ID at the end of the list for its type.
    ''' If the highest List_Position for Checking is 4, the new account gets 5; the first account of
    ''' a type gets 1. Created and Modified take today's date, and the connection stays open across
    ''' the position lookup and the insert and is closed at the end.
    ''' </summary>
    Sub CreateAccount(ByVal actType As String, ByVal actID As Integer, ByVal actName As String, ByVal actNum As String, ByVal actNotes As String, _
            ByVal isPref As Boolean, ByVal LBAlert As Boolean, ByVal LowBal As Decimal, ByVal AutoSync As Boolean, _
            ByVal FI_Org As String, ByVal FI_ID As String, ByVal FI_Url As String, _
            ByVal OFX_Routing As String, ByVal OFX_Account As String, ByVal OFX_ActType As String, _
            ByVal OFX_Vers As String, ByVal OFX_UserID As String, ByVal OFX_Psw As String)

        'set a list position number
        pblConnectionObject.Open()
        Dim new_ListPos As Integer
        Dim RS As Object
        Dim commOTable As New OleDb.OleDbCommand("SELECT MAX(List_Position) as MaxLP FROM Accounts WHERE Type = @Type", pblConnectionObject)
        commOTable.Parameters.AddWithValue("@Type", actType)
        RS = commOTable.ExecuteScalar
        If RS Is DBNull.Value Then new_ListPos = 1 Else new_ListPos = CInt(RS) + 1
        ' LastSync is a literal in the SQL rather than a parameter, so it takes no place in the
        ' parameter order. Parameters bind by position, which is why the name @LBAlert below still
        ' lands on the @LowBal_Alert placeholder; the AddWithValue calls must follow the order of
        ' the VALUES list.
        Dim AccountCreate As New OleDb.OleDbCommand("INSERT INTO Accounts (Act_ID, Name, Act_Number, Notes, Type, List_Position, IsPreferred, IsArchived, Created, Modified, " & _
              "LowBal_Alert, LowBal, AutoSync, LastSync, FI_Org, FI_ID, FI_Url, OFX_Routing, OFX_Account, OFX_ActType, OFX_Vers, OFX_UserID, OFX_Psw) " & _
              "VALUES(@Act_ID,@Name,@Act_Num,@Notes,@Type,@LPos,@IsPref,@IsArDel,@Created,@Modified,@LowBal_Alert,@LowBal,@AutoSync,#1/1/2010#,@FI_Org,@FI_ID,@FI_Url,@OFX_Routing,@OFX_Account,@OFX_ActType,@OFX_Vers,@OFX_UserID,@OFX_Psw)", pblConnectionObject)
        AccountCreate.Parameters.AddWithValue("@Act_ID", actID).OleDbType = OleDb.OleDbType.Integer
        AccountCreate.Parameters.AddWithValue("@Name", actName)
        AccountCreate.Parameters.AddWithValue("@Act_Num", actNum)
        AccountCreate.Parameters.AddWithValue("@Notes", actNotes)
        AccountCreate.Parameters.AddWithValue("@Type", actType)
        AccountCreate.Parameters.AddWithValue("@LPos", new_ListPos).OleDbType = OleDb.OleDbType.Integer
        AccountCreate.Parameters.AddWithValue("@IsPref", isPref).OleDbType = OleDb.OleDbType.Boolean
        AccountCreate.Parameters.AddWithValue("@IsArDel", False).OleDbType = OleDb.OleDbType.Boolean
        AccountCreate.Parameters.AddWithValue("@Created", Today()).OleDbType = OleDb.OleDbType.Date
        AccountCreate.Parameters.AddWithValue("@Modified", Today()).OleDbType = OleDb.OleDbType.Date
        AccountCreate.Parameters.AddWithValue("@LBAlert", LBAlert).OleDbType = OleDb.OleDbType.Boolean
        AccountCreate.Parameters.AddWithValue("@LowBal", LowBal).OleDbType = OleDb.OleDbType.Currency
        AccountCreate.Parameters.AddWithValue("@AutoSync", AutoSync).OleDbType = OleDb.OleDbType.Boolean
        AccountCreate.Parameters.AddWithValue("@FI_Org", FI_Org)
        AccountCreate.Parameters.AddWithValue("@FI_ID", FI_ID)
        AccountCreate.Parameters.AddWithValue("@FI_Url", FI_Url)
        AccountCreate.Parameters.AddWithValue("@OFX_Routing", OFX_Routing)
        AccountCreate.Parameters.AddWithValue("@OFX_Account", OFX_Account)
        AccountCreate.Parameters.AddWithValue("@OFX_ActType", OFX_ActType)
        AccountCreate.Parameters.AddWithValue("@OFX_Vers", OFX_Vers)
        AccountCreate.Parameters.AddWithValue("@OFX_UserID", OFX_UserID)
        AccountCreate.Parameters.AddWithValue("@OFX_Psw", OFX_Psw)
        AccountCreate.ExecuteNonQuery()
        pblConnectionObject.Close()

    End Sub

    ''' <summary>
    ''' Inserts a new, unarchived category with the caller's ID, placed after the highest
    ''' List_Position of the same Type, or at 1 when it is the first of its type. PerAllot, Period
    ''' and PerStart are stored as given, and Created and Modified take today's date. Parameters
    ''' bind by position, as in CreateAccount.
    ''' </summary>
    Sub CreateCategory(ByVal catType As String, ByVal catID As Integer, ByVal catName As String, ByVal catDesc As String, ByVal catNotes As String, _
                ByVal PerAllot As Decimal, ByVal Period As String, ByVal PerStart As Date, ByVal isPref As Boolean, ByVal LBAlert As Boolean, ByVal LowBal As Decimal)

        'set a list position number
        pblConnectionObject.Open()
        Dim new_ListPos As Integer
        Dim RS As Object
        Dim commOTable As New OleDb.OleDbCommand("SELECT MAX(List_Position) as MaxLP FROM Categories WHERE Type = @Type", pblConnectionObject)
        commOTable.Parameters.AddWithValue("@Type", catType)
        RS = commOTable.ExecuteScalar
        If RS Is DBNull.Value Then new_ListPos = 1 Else new_ListPos = CInt(RS) + 1

        Dim CatCreate As New OleDb.OleDbCommand("INSERT INTO Categories (CatInc_ID, Type, Name, Description, Notes, Per_Allotment, Periodicity, Per_Start, List_Position, IsPreferred, IsArchived, Created, Modified, LowBal_Alert, LowBal) " & _
            "VALUES(@CatInc_ID,@Type,@Name,@Descr,@Notes,@PerAllot,@Periodicity,@PerStart,@LPos,@IsPref,@IsDel,@Created,@Modified,@LowBal_Alert,@LowBal)", pblConnectionObject)
        CatCreate.Parameters.AddWithValue("@CatInc_ID", catID).OleDbType = OleDb.OleDbType.Integer
        CatCreate.Parameters.AddWithValue("@Type", catType)
        CatCreate.Parameters.AddWithValue("@Name", catName)
        CatCreate.Parameters.AddWithValue("@Descr", catDesc)
        CatCreate.Parameters.AddWithValue("@Notes", catNotes)
        CatCreate.Parameters.AddWithValue("@PerAllot", PerAllot).OleDbType = OleDb.OleDbType.Currency
        CatCreate.Parameters.AddWithValue("@Periodicity", Period)
        CatCreate.Parameters.AddWithValue("@PerStart", PerStart).OleDbType = OleDb.OleDbType.Date
        CatCreate.Parameters.AddWithValue("@LPos", new_ListPos).OleDbType = OleDb.OleDbType.Integer
        CatCreate.Parameters.AddWithValue("@IsPref", isPref).OleDbType = OleDb.OleDbType.Boolean
        CatCreate.Parameters.AddWithValue("@IsDel", False).OleDbType = OleDb.OleDbType.Boolean
        CatCreate.Parameters.AddWithValue("@Created", Today()).OleDbType = OleDb.OleDbType.Date
        CatCreate.Parameters.AddWithValue("@Modified", Today()).OleDbType = OleDb.OleDbType.Date
        CatCreate.Parameters.AddWithValue("@LowBal_Alert", LBAlert).OleDbType = OleDb.OleDbType.Boolean
        CatCreate.Parameters.AddWithValue("@LowBal", LowBal).OleDbType = OleDb.OleDbType.Currency
        CatCreate.ExecuteNonQuery()

        pblConnectionObject.Close()
    End Sub

    ''' <summary>
    ''' Rewrites a settings file so that it holds the wanted record for a type and version. Records
    ''' have the form &gt;Type&gt;Version&gt;Data&gt;, with Type padded to 14 characters so the
    ''' version always starts at index 16. The file is read twice: once to count lines, and once to
    ''' copy them into an array with any matching record replaced or dropped. The array is then
    ''' written back over the whole file, and a record that was not found is appended unless Del is
    ''' True.
    ''' </summary>
    Sub UpdateSettingsFile(ByVal Tp As String, ByVal Vrs As String, ByVal Dt As String, ByVal Lvl As Integer, ByVal Del As Boolean, ByVal File As String)
        '***********************************************************************************************************************************
        'Purpose:  Update data value in Settings File (passed) based on Type (Tp), Version (Vrs), and Data (Dt) passed to this routine
        'Inputs:   Tp -  Setting Type (eg. Version, Main Configuration)
        '          Vrs - Version string of setting that needs to be updated
        '          Dt -  Data that needs to be added or changed to selected Settings Type and Version
        '          Lvl - Level of settings:  2=Type Only, 3=Type, Vers and Data
        'Results:  Selected Settings data modified or added to Settings File.
        '***********************************************************************************************************************************


        'Check if data resides in selected settings file.  
        'If so the old record is replaced with new input
        'If not the data is simply appended to the user configuration file

        'Edit values before they are written a line in Settings file to combat the Excel settings browser.
        If File = pblConfigFile Then Tp = EncodeConfig(Tp) : Vrs = EncodeConfig(Vrs) : Dt = EncodeConfig(Dt)


        Dim ValRead As Boolean = False

        Dim I As Integer
        Dim Line As String = ""

        'First check number of lines in file so array can be built
        Dim FileLines As Integer = 0
        ' The first pass only counts lines so the array can be sized before the contents are read.
        Dim UC_In As New System.IO.StreamReader(File)
        While UC_In.Peek() >= 0
            UC_In.ReadLine()
            FileLines = FileLines + 1
        End While
        UC_In.Close()


        'Now read contents of CC file inot array
        Dim UC_Data(FileLines) As String
        FileLines = 0
        UC_In = New System.IO.StreamReader(File)
        While UC_In.Peek() >= 0

            Dim iVers, iDte As Integer

            Line = UC_In.ReadLine

            'First check if version already exists in File and delete or replace it if it does
            If Line.Length > 16 Then            'Skip lines that aren't valid CONFIG records
                ' Lines of 16 characters or fewer are copied unchanged; longer lines are matched
                ' on their first 16 characters, which are > plus the padded type plus >.
                If Line.Substring(0, 16) = ">" + Tp.PadRight(14) + ">" Then

                    ' iVers is the index of the > that ends the version, so Substring(16, iVers -
                    ' 16) is the version text.
                    iVers = Line.IndexOf(">", 16)
                    iDte = Line.IndexOf(">", iVers + 2)

                    ' At level 2 every record of the type is replaced with the new version and
                    ' data, whatever version it held.
                    If Lvl = 2 Then       'For Type level updates, since there is only 1 value per type they are handled differently.

                        If Del Then         'If deleting, simply skip the line.  Don't do anything                        
                            ' Deleting leaves this slot unfilled: the counter is stepped back here
                            ' and forward again at the end of the loop, so the next line is
                            ' written into the same slot.
                            FileLines = FileLines - 1
                            ValRead = True
                        Else
                            UC_Data(FileLines) = ">" & Tp.PadRight(14) & ">" & Vrs & ">" & Dt & ">"
                            ValRead = True
                        End If
                    Else        'For setting types in which you may want to keep mulitple settings for each type
                        ' Other levels touch only records whose version equals Vrs exactly. At a
                        ' level other than 2 or 3, a matching record is kept unchanged, and
                        ' because ValRead stays False a fresh record is still appended.
                        If Line.Substring(16, iVers - 16) = Vrs Then


                            If Lvl = 3 Then     'only for Level 3 you can clear old record and post new one
                                If Del Then         'If deleting, simply skip the line.  Don't do anything                        
                                    FileLines = FileLines - 1
                                    ValRead = True
                                Else
                                    UC_Data(FileLines) = ">" & Tp.PadRight(14) & ">" & Vrs & ">" & Dt & ">"
                                    ValRead = True
                                End If
                            Else
                                UC_Data(FileLines) = Line
                            End If

                        Else
                            UC_Data(FileLines) = Line
                        End If
                    End If
                Else
                    UC_Data(FileLines) = Line
                End If
            Else
                UC_Data(FileLines) = Line
            End If
            FileLines = FileLines + 1
        End While
        UC_In.Close()


        ' ValRead records whether any existing record was replaced or dropped; only when none was,
        ' and this is not a deletion, does the new record go into the spare slot.
        If ValRead = False And Del = False Then
            UC_Data(FileLines) = ">" & Tp.PadRight(14) & ">" & Vrs & ">" & Dt & ">"
        End If


        'Write Data array back into the Config file
        Dim UC_Out As New System.IO.StreamWriter(File, False)
        ' Empty slots are skipped, because an unset slot compares equal to the empty string. This
        ' drops the slot left by a deleted record and also any blank lines the file had.
        For I = 0 To UC_Data.GetUpperBound(0)
            If Not UC_Data(I) = "" Then UC_Out.WriteLine(UC_Data(I))
        Next
        UC_Out.Close()


    End Sub

    ''' <summary>
    ''' Returns one value from a settings file by scanning its lines in order and stopping at the
    ''' first match. Level 1 returns the trimmed type of the first record whose version equals Vrs,
    ''' whatever its type. Level 2 returns the version of the first record of type Tp, and level 3
    ''' returns the data of the record with type Tp and version Vrs. The result is an empty string
    ''' when nothing matches, and values read from pblConfigFile are decoded with DecodeConfig.
    ''' </summary>
    Function ReadSettingsFile(ByVal Tp As String, ByVal Vrs As String, ByVal Lvl As Integer, ByVal File As String) As String
        '*************************************************************************************************************
        'Purpose:  Retrieve value in specified settings file that is dependent upon settings type and settings Version
        'Inputs:   Tp -  Category (Setting type)
        '          Vrs - Version string of setting that data is being retrieved for
        '          Lvl - Level of info
        'Results:  Result of value returned to function.
        '*************************************************************************************************************

        'Edit values before they are looked up in Settings file to combat the Excel settings browser.
        If File = pblConfigFile Then Tp = EncodeConfig(Tp) : Vrs = EncodeConfig(Vrs)

        Dim CC_In As System.IO.StreamReader
        Dim Line As String = ""

        ReadSettingsFile = ""


        CC_In = New System.IO.StreamReader(File)

        While CC_In.Peek() >= 0

            Dim indVers As Integer
            Line = CC_In.ReadLine
            If Line.Length > 16 Then   'Skip lines that aren't valid Settings File records
                ' indVers is the > that closes the version field, which starts at index 16 after
                ' the 14-character type and its two > marks.
                indVers = Line.IndexOf(">", 16)

                If Lvl = 1 Then

                    If Line.Substring(16, indVers - 16) = Vrs Then
                        ' At level 1 the type is taken from characters 1 to 14 and trimmed of its
                        ' padding.
                        ReadSettingsFile = Line.Substring(1, 14)
                        ReadSettingsFile = ReadSettingsFile.Trim
                        Exit While
                    End If
                ElseIf Line.Substring(0, 16) = ">" + Tp.PadRight(14) + ">" Then

                    If Lvl = 2 Then
                        ReadSettingsFile = Line.Substring(16, indVers - 16)
                        Exit While
                    ElseIf Lvl = 3 Then
                        If Line.Substring(16, indVers - 16) = Vrs Then
                            ' The data lies between indVers and the final >. For >Crystal
                            ' >v1>abc>, which is 23 characters long, indVers is 18 and
                            ' Substring(19, 23 - 2 - 18) gives abc.
                            ReadSettingsFile = Line.Substring(indVers + 1, Line.Length - 2 - indVers)
                            Exit While
                        End If
                    End If
                End If
            End If
        End While
        CC_In.Close()

        'Edit values retrieved from Settings file
        If File = pblConfigFile Then ReadSettingsFile = DecodeConfig(ReadSettingsFile)

    End Function
    ''' <summary>
    ''' Shifts each character code up by 3 through Asc and Chr, so "Ab" becomes "De"; DecodeConfig
    ''' reverses it, and an empty string stays empty.
    ''' </summary>
    Function EncodeConfig(ByVal aString As String) As String
        'Encodes a string
        Dim I As Integer
        EncodeConfig = ""
        If aString.Length > 0 Then
            For I = 0 To aString.Length - 1
                EncodeConfig = EncodeConfig + Chr(Asc(aString.Chars(I)) + 3)
            Next
        End If
    End Function
    ''' <summary>
    ''' Inverse of EncodeConfig: each character code is lowered by 3, so "De" becomes "Ab".
    ''' </summary>
    Function DecodeConfig(ByVal aString As String) As String
        'Converts an encoded string back to normal
        Dim I As Integer
        DecodeConfig = ""
        If aString.Length > 0 Then
            For I = 0 To aString.Length - 1
                DecodeConfig = DecodeConfig + Chr(Asc(aString.Chars(I)) - 3)
            Next
        End If
    End Function

    ''' <summary>
    ''' Returns the version names of every BudgetVersion record in the user configuration file, in
    ''' file order. It reads the file twice: once to count matching lines so the array can be sized,
    ''' and once to fill it. With no such records it returns the zero-length array declared with
    ''' bound -1.
    ''' </summary>
    Function GetVersionList() As Array
        '****************************************
        'Purpose:  Create array of all Budget Versions for use in forms requiring valid database list
        '****************************************

        Dim VLStr As String = ""
        Dim I, J As Integer

        'First count number of version settings in the user configuration file
        I = 0     'Counter for count of settings present
        J = 0     'Loop counter
        Dim GV_In As New System.IO.StreamReader(pblUsrConfigFile)
        While GV_In.Peek() >= 0
            VLStr = GV_In.ReadLine
            If VLStr.Length > 16 Then
                ' The 16-character prefix is the type BudgetVersion padded to 14 characters
                ' between two > marks, the same layout UpdateSettingsFile writes.
                If VLStr.Substring(0, 16) = ">BudgetVersion >" Then
                    I = I + 1
                End If
            End If
        End While
        GV_In.Close()

        'Now retrieve the array of versions from the user config file
        Dim GetVers(-1) As String

        If I > 0 Then
            ' The array is sized to the count from the first pass, and the second pass fills
            ' exactly that many slots as long as the file is not changed between the two reads.
            ReDim GetVers(I - 1)
            I = 0
            GV_In = New System.IO.StreamReader(pblUsrConfigFile)
            While GV_In.Peek() >= 0
                VLStr = GV_In.ReadLine
                If VLStr.Length > 16 Then
                    If VLStr.Substring(0, 16) = ">BudgetVersion >" Then 'Skip lines that aren't valid UserSettings records
                        ' The version is the text from index 16 up to the next >.
                        GetVers(I) = VLStr.Substring(16, VLStr.IndexOf(">", 16) - 16)
                        I = I + 1
                    End If
                End If
            End While
            GV_In.Close()
        End If

        Return GetVers

    End Function

    ''' <summary>
    ''' Saves a form's window state as a level 3 record of type Form &amp; WinSettings under version
    ''' Vrs, with data of the form s,x,y,w,h,c!. In Normal state the given position and size are
    ''' stored. In Maximized state the position and size already saved are kept and only the state
    ''' and custom value change, so the last normal bounds survive. Minimized, or any other State
    ''' value, saves nothing.
    ''' </summary>
    Sub SaveWinSettings(ByVal Form As String, ByVal Vrs As String, ByVal State As String, ByVal LocX As String, ByVal LocY As String, ByVal Wdth As String, ByVal Hght As String, ByVal Cust1 As String)

        Dim CurrentPos() As String

        Select Case State
            Case "Normal"
                UpdateSettingsFile(Form & "WinSettings", Vrs, State & "," & LocX & "," & LocY & "," & Wdth & "," & Hght & "," & Cust1 & "!", 3, False, pblUsrConfigFile)
            Case "Maximized"
                ' If nothing was saved before, GetWinSettings returns six empty strings, so the
                ' record becomes Maximized,,,,,c!.
                CurrentPos = GetWinSettings(Form, Vrs)

                UpdateSettingsFile(Form & "WinSettings", Vrs, State & "," & CurrentPos(1) & "," & CurrentPos(2) & "," & CurrentPos(3) & "," & CurrentPos(4) & "," & Cust1 & "!", 3, False, pblUsrConfigFile)
            Case "Minimized"
                Return
        End Select
    End Sub

    ''' <summary>
    ''' Reads the Form &amp; WinSettings record for Vrs and splits its data at commas and the
    ''' closing ! into six strings: Normal,10,20,800,600,X! gives Normal, 10, 20, 800, 600 and X.
    ''' Without a saved record it returns six empty strings, so callers can index 0 to 5 either way.
    ''' </summary>
    Function GetWinSettings(ByVal Form As String, ByVal Vrs As String) As Array

        'Expects to receive string in format "s,x,y,w,h,c!" 
        'Where s=Normal,Maximized,Minimized x=horizontal position y=vertical position w=width h=height and c=Custom setting used by the particular form
        'All Window settings are saved in the User Settings File with the format "&Type&WinSettings"  
        Dim tempDefault As String

        tempDefault = ReadSettingsFile(Form & "WinSettings", Vrs, 3, pblUsrConfigFile)

        'Set up array based on number of individual values in the entry
        Dim ValCount As Integer = 6
        Dim CurPos(ValCount - 1) As String

        Dim searchchar() As Char = {","c, "!"c}
        Dim strpnter As Integer = 0


        If Not tempDefault = "" Then

            Dim I As Integer
            For I = 0 To ValCount - 1
                ' Each pass takes the text from strpnter up to the next , or ! and moves strpnter
                ' past that separator. The data needs at least six separators; otherwise
                ' IndexOfAny returns -1 and Substring throws.
                CurPos(I) = tempDefault.Substring(strpnter, tempDefault.IndexOfAny(searchchar, strpnter) - strpnter)
                strpnter = tempDefault.IndexOfAny(searchchar, strpnter) + 1
            Next
        Else
            CurPos = {"", "", "", "", "", ""}
        End If

        Return CurPos

    End Function

    ''' <summary>
    ''' Shows a help message box for the control whose name is passed in. The category combo boxes
    ''' share one message, as do the five sub-amount boxes, and a name that is not listed shows
    ''' nothing.
    ''' </summary>
    Sub HelpWindows_Post(ByVal ControlName As String)

        Select Case ControlName
            Case "rbtExpense"
                MsgBox("Select Expense for transactions that represent money spent for goods or services." & vbLf & vbLf & _
                "** Also select expense for refunds of expenses, and enter a negative amount.", , "Help")
            Case "rbtIncome"
                MsgBox("Select Income for wages, payements, or gifts received from others." & vbLf & vbLf & _
                "** Also select income for reimbursements of loans given out to others (and select the checkbox for Loan Reimbursement Included)", , "Help")
            Case "rbtTransfer"
                MsgBox("Select to transfer funds between two accounts." & vbLf & vbLf & _
                "** Moving money between two of your own accounts is not considered expense or income." & vbLf & _
                "** Cash withdrawals from bank account are transfers from bank to cash account." & vbLf & _
                "** Payments to credit card are transfers from bank account to credit account.", , "Help")
            Case "txbType"
                MsgBox("Type of transaction." & vbLf & vbLf & _
                "** Options are Expense, Income, or Transfer.", , "Help")
            Case "txbDocDate"
                MsgBox("Date of the transaction.", , "Help")
            Case "txbDescription"
                MsgBox("Description of the transaction.", , "Help")
            Case "txbAmount"
                MsgBox("Total amount of the transaction." & vbLf & vbLf & _
                "** Enter negative values for reversals (i.e. refunds of an expense, returns of income, etc.)", , "Help")
            Case "cmbAccount"
                MsgBox("Select the account the transaction is posted to." & vbLf & vbLf & _
                "** For expenses, this is the account the money came from." & vbLf & _
                "** For income, this is the account the money is going to." & vbLf & _
                "** For transfers, this is the account the money is being transferred from.", , "Help")
            Case "cmbTrgtAcct"
                MsgBox("Select the account you are transferring money to." & vbLf & vbLf & _
                "** Example:  If withdrawing cash from you checking account, the transfer-to account would be Cash", , "Help")
            Case "txbTracking"
                MsgBox("Optional tracking or reference code." & vbLf & vbLf & _
                "** Use this field for a reference code that will help you track the transaction, such as a check number.", , "Help")
            Case "cmbCategory", "cmbSubCategory1", "cmbSubCategory2", "cmbSubCategory3", "cmbSubCategory4", "cmbSubCategory5"
                MsgBox("Budget category that the expense should be assigned to." & vbLf & vbLf & _
                "Special Categories:" & vbLf & vbLf & _
                "** FREE – Not assigned to any category.  When an expense is assigned to this category it will reduce Free Assets during Reconciliation.  This is only used when an expense cannot be assigned to another category and you specifically want to reduce Free Assets." & vbLf & _
                "** LOAN – An expense that you expect to be reimbursed for.  When an expense is assigned to this category, an entry is added to the Receivables account.  This allows you to track loans provided to others." & vbLf & _
                "** DEBT PAYMENT – A payment that is actually paying off a debt that you already posted and assigned to a credit account.  When an expense is assigned to this category, a posting is made to one of the credit accounts.  This allows you to pay off debt without reducing funds in a normal expense category.", , "Help")

            Case "chbSubdivide"
                MsgBox("Select to spread expenses across multiple categories.", , "Help")
            Case "txbSubAmount1", "txbSubAmount2", "txbSubAmount3", "txbSubAmount4", "txbSubAmount5"
                MsgBox("To subdivide expenses, enter the amount that should be assigned to each category." & vbLf & vbLf & _
                "** Only fill in as many categories as are necessary.", , "Help")
            Case "cmbIncomeCat"
                MsgBox("Income source for allocating income to the budget." & vbLf & vbLf & _
                "** Select the source of income and enter the amount of income you want to allocate to the budget." & vbLf & _
                "** This field is not used if you are not allocating or entered $0.", , "Help")
            Case "txbAllocated"
                MsgBox("The amount of income that you would like to allocate to the budget" & vbLf & vbLf & _
                "** Allocating makes the funds available for budgeting.  If you do not allocate income, Free Assets will be increased during Reconciliation" & vbLf & _
                "** Enter $0 for income that you have set up with automatic periodic allotments.  This income will be automatically allocated on the schedule you defined.", , "Help")
            Case "chbVerified"
                MsgBox("Select Verified if the transaction has already been confirmed on an account statement." & vbLf & vbLf & _
                "** This field is used when balancing checking or credit accounts.  It helps you keep track of which transactions have appeared on your bank statements.", , "Help")
            Case "chbReimburse"
                MsgBox("Select if any part of this receipt is a reimbursement to you for a loan you provided." & vbLf & vbLf & _
                "** Example:  reimbursement for work expenses" & vbLf & _
                "** Enter the reimbursement amount in the Reimbursement field that appears when this box is checked.", , "Help")
            Case "txbReimbAmt"
                MsgBox("Portion of the total income transaction that is a reimbursement to you for an existing loan that you provided." & vbLf & vbLf & _
                "** Example: A reimbursement of work expenses would often be included in an income paycheck.", , "Help")
            Case "chbDeleted"
                MsgBox("Select Delete if you want to delete the transaction completely." & vbLf & vbLf & _
                "** Removing the check mark will undelete a transaction." & vbLf & _
                "** Note that deleted transactions will continue to display in ledgers, but will display as deleted with 0 value.", , "Help")
        End Select


    End Sub

End Module
