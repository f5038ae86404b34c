''' <summary>
''' Dialog for editing one stored transaction of type Expense, Income or Transfer. The caller passes
''' the transaction ID through GetInput before the form loads. Load copies the Transactions,
''' Trans_Account, Trans_Category and Allotments rows into the orig* fields and fills the controls
''' from them. Save checks the input, then rewrites the original rows in place through UpdateTr,
''' UpdateAc, UpdateCat and UpdateAllot, and inserts new rows through PostAc, PostCat or
''' PostAllotment when more rows are needed. After that it deletes every original account or
''' category row that no branch marked in KeepOldAct or KeepOldCat, and FindActCat lets the loan,
''' debt-payment and reimbursement branches reuse an existing linked row instead of creating a new
''' one. The *Changed flags limit reformatting to fields that were actually edited, and newEntries
''' decides whether closing asks about unsaved changes.
''' </summary>
Public Class TransChange
    ''' <summary>
    ''' Set by GetInput and used by every query in Load, so GetInput must run before the form is
    ''' shown.
    ''' </summary>
    Dim TransID As Integer

    Dim tips As New ToolTip
    ''' <summary>
    ''' Two-dimensional lists from CategoryArray, IncomeArray and AccountArray, one row per combo
    ''' item, so a combo's SelectedIndex is also the row index. Column 0 is the ID as a string; the
    ''' code compares it with Integer.ToString and converts it back to Integer when saving.
    ''' </summary>
    Dim CategoryList(,) As String
    Dim IncomeList(,) As String
    Dim AccountList(,) As String
    ''' <summary>
    ''' Row index of the list entry whose preferred column reads "True"; if several rows match, the
    ''' last one wins, and if none match it stays 0.
    ''' </summary>
    Dim CatPrefrow As Integer = 0
    Dim IncPrefrow As Integer = 0
    Dim ActPrefrow As Integer = 0
    Dim newEntries As Boolean  'Tracks whether any changes are entered
    ''' <summary>
    ''' Each flag is raised by its box's TextChanged handler and cleared by ChangeSubAmount or by
    ''' the box's Leave handler, so Leave only reformats and recalculates a box the user has
    ''' actually typed in.
    ''' </summary>
    Dim AmChanged As Boolean
    Dim SubAm2Changed As Boolean
    Dim SubAm3Changed As Boolean
    Dim SubAm4Changed As Boolean
    Dim SubAm5Changed As Boolean
    Dim ReAmChanged As Boolean
    Dim AllAmChanged As Boolean
    ''' <summary>
    ''' Becomes True once the allocation box has been edited and left; after that, changing the
    ''' income category no longer overwrites the allocation.
    ''' </summary>
    Dim AllocManAdj As Boolean

    ''' <summary>
    ''' Snapshot of the rows as loaded. Save compares against it and uses its IDs to decide which
    ''' rows to update and which to delete.
    ''' </summary>
    Dim origType As String
    Dim origDate As Date
    Dim origDescription As String
    Dim origDeleted As Boolean
    Dim origIDCat() As Integer
    Dim origCatID() As Integer
    Dim origCatAmt() As Decimal
    ''' <summary>
    ''' Parallel arrays over the Trans_Account rows sorted by Acc_Trans_ID, so the same index in
    ''' each array describes the same row.
    ''' </summary>
    Dim origIDAct() As Integer
    Dim origActID() As Integer
    Dim origActAmt() As Decimal
    Dim origActTrckng() As String
    Dim origActVerf() As Boolean
    ''' <summary>
    ''' Cat_Trans_ID link of each account row. Load treats 1 as the primary row, Save writes 2 for a
    ''' transfer target, FindActCat only considers links above 1000, and 5 in the first row locks
    ''' the form.
    ''' </summary>
    Dim origActIDCat() As Integer
    ''' <summary>
    ''' Only the last Allotments row read is kept. An origAllotAmt of zero is what the Income and
    ''' Delete paths treat as having no allotment.
    ''' </summary>
    Dim origIDAllot As Integer
    Dim origAllotCat As Integer
    Dim origAllotAmt As Decimal

    ''' <summary>
    ''' Index of the account row whose link is 1; it stays 0 if no row has that link.
    ''' </summary>
    Dim PrimaryAct As Integer
    ''' <summary>
    ''' Index of the other of the first two account rows, used for the reimbursement row (income)
    ''' and the target row (transfer).
    ''' </summary>
    Dim ReimbAct As Integer
    Dim TargAct As Integer
    ''' <summary>
    ''' One flag per original account row, rebuilt at the start of each save. It is set when a
    ''' branch reuses the row, which stops FindActCat from returning the same row twice and keeps
    ''' the row from the final delete pass.
    ''' </summary>
    Dim KeepOldAct(0) As Boolean

    ''' <summary>
    ''' First characters of the last autocompleted description, as many as had been typed. While the
    ''' typed text is a prefix of it, for example after backspacing over the completed tail, no new
    ''' lookup runs, so the completion does not come back.
    ''' </summary>
    Dim DescrMemory As String
    ''' <summary>
    ''' In-memory copy of every transaction ID and description. The view is sorted by descending ID,
    ''' so the first match is the most recent description.
    ''' </summary>
    Dim DescrTable As DataTable
    Dim DescrView As DataView

    ''' <summary>
    ''' Set by Save when the primary row's verified flag differs from the stored value, for the
    ''' caller to read after the dialog closes.
    ''' </summary>
    Friend VerifChanged As Boolean

    Friend Sub GetInput(ByVal TID As Integer)
        TransID = TID
    End Sub

    Private Sub TransChange_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim NumInstAc As Integer
        Dim NumInstCat As Integer
        Dim NumInstAllot As Integer
        Dim CountAc As OleDb.OleDbCommand
        Dim CountCat As OleDb.OleDbCommand
        Dim CatReader As OleDb.OleDbDataReader
        Dim DescCol As DataColumn
        Dim DescRow As DataRow
        Dim TotCat As Integer
        Dim lp As Integer

        ' Layout is suspended while the many visibility and text changes below are made and
        ' resumed at the end of Load.
        SuspendLayout()

        cmbCategory.Items.Clear()
        cmbSubCategory1.Items.Clear()
        cmbSubCategory2.Items.Clear()
        cmbSubCategory3.Items.Clear()
        cmbSubCategory4.Items.Clear()
        cmbSubCategory5.Items.Clear()
        cmbIncomeCat.Items.Clear()
        cmbAccount.Items.Clear()
        cmbTrgtAcct.Items.Clear()

        ' TotCat is 0 on both loops, so every row from index 0 is added. This keeps the combo
        ' indexes equal to the list rows.
        CategoryList = CategoryArray()
        TotCat = 0
        For lp = TotCat To CategoryList.GetUpperBound(0)
            cmbCategory.Items.Add(CategoryList(lp, 1))
            cmbSubCategory1.Items.Add(CategoryList(lp, 1))
            cmbSubCategory2.Items.Add(CategoryList(lp, 1))
            cmbSubCategory3.Items.Add(CategoryList(lp, 1))
            cmbSubCategory4.Items.Add(CategoryList(lp, 1))
            cmbSubCategory5.Items.Add(CategoryList(lp, 1))
            ' Records the preferred category; every category box starts on it until the stored
            ' categories overwrite the selection.
            If CategoryList(lp, 2) = "True" Then
                CatPrefrow = lp
            End If
        Next

        IncomeList = IncomeArray()
        TotCat = 0
        For lp = TotCat To IncomeList.GetUpperBound(0)
            cmbIncomeCat.Items.Add(IncomeList(lp, 1))
            If IncomeList(lp, 2) = "True" Then
                IncPrefrow = lp
            End If
        Next

        ' Account rows use column 3 for the preferred flag. Save reads column 2 as the account
        ' type and column 4 as the deleted-or-archived flag.
        AccountList = AccountArray(False)
        For lp = 0 To AccountList.GetUpperBound(0)
            cmbAccount.Items.Add(AccountList(lp, 1))
            cmbTrgtAcct.Items.Add(AccountList(lp, 1))
            If AccountList(lp, 3) = "True" Then
                ActPrefrow = lp
            End If
        Next

        ' These preferred defaults apply only where no stored value overrides them further down.
        cmbCategory.SelectedIndex = CatPrefrow
        cmbSubCategory1.SelectedIndex = CatPrefrow
        cmbSubCategory2.SelectedIndex = CatPrefrow
        cmbSubCategory3.SelectedIndex = CatPrefrow
        cmbSubCategory4.SelectedIndex = CatPrefrow
        cmbSubCategory5.SelectedIndex = CatPrefrow
        cmbAccount.SelectedIndex = ActPrefrow
        cmbTrgtAcct.SelectedIndex = ActPrefrow

        'Set up tooltips
        tips.SetToolTip(Me.lblTracking, "Check # or other tracking code (optional)")
        tips.SetToolTip(Me.chbVerified, "Check if already appears on bank statement")
        tips.SetToolTip(Me.chbReimburse, "Check if income includes reimbursements for previous loans")
        ' vbCr splits the tooltip into two lines.
        tips.SetToolTip(Me.txbAllocated, "Amount you would like to allocate for budgeting" & vbCr _
                        & "Leave blank for automatically allocated income sources")
        tips.SetToolTip(Me.chbSubdivide, "Check to apply expense to multiple categories")
        tips.SetToolTip(Me.cbtCalculator, "Calculator (F8)")
        tips.SetToolTip(Me.cbtHelp, "Help documentation")
        tips.AutomaticDelay = 400

        'Set up lookup table for descriptions
        DescrTable = New DataTable("Descr")
        ' TID is numeric so the descending sort orders by number; a text sort would put "9" ahead
        ' of "10".
        DescCol = DescrTable.Columns.Add("TID", GetType(System.Single))
        DescCol = DescrTable.Columns.Add("Dscr")
        ' The shared connection is opened just before each batch of commands and closed right
        ' after, the same pattern every database method in this form follows.
        CountAc = New OleDb.OleDbCommand("SELECT Trans_ID, Description FROM Transactions", pblConnectionObject)
        pblConnectionObject.Open()
        CatReader = CountAc.ExecuteReader()
        While CatReader.Read = True
            DescRow = DescrTable.NewRow
            DescRow("TID") = CatReader.GetValue(0)
            DescRow("Dscr") = CatReader.GetString(1)
            DescrTable.Rows.Add(DescRow)
        End While
        CatReader.Close()
        pblConnectionObject.Close()
        DescrView = DescrTable.DefaultView
        DescrView.Sort = "TID DESC"

        Me.Text = Me.Text & "   # " & TransID
        pblConnectionObject.Open()
        ' The row counts size the orig arrays. A count of zero gives ReDim(-1), an empty array, so
        ' origActID(PrimaryAct) below would then have no element.
        CountAc = New OleDb.OleDbCommand("SELECT COUNT(*) FROM Trans_Account WHERE Trans_ID = @TransID", pblConnectionObject)
        CountAc.Parameters.AddWithValue("@TransID", TransID).OleDbType = OleDb.OleDbType.Integer
        NumInstAc = CountAc.ExecuteScalar
        ReDim origIDAct(NumInstAc - 1)
        ReDim origActID(NumInstAc - 1)
        ReDim origActAmt(NumInstAc - 1)
        ReDim origActTrckng(NumInstAc - 1)
        ReDim origActVerf(NumInstAc - 1)
        ReDim origActIDCat(NumInstAc - 1)

        CountAc = New OleDb.OleDbCommand("SELECT COUNT(*) FROM Trans_Category WHERE Trans_ID = @TransID", pblConnectionObject)
        CountAc.Parameters.AddWithValue("@TransID", TransID).OleDbType = OleDb.OleDbType.Integer
        ' At least one slot is kept, so origIDCat(0) and origCatID(0) can be read even when the
        ' transaction has no category rows; in that case the slot holds 0.
        NumInstCat = Math.Max(1, CountAc.ExecuteScalar)
        ReDim origIDCat(NumInstCat - 1)
        ReDim origCatID(NumInstCat - 1)
        ReDim origCatAmt(NumInstCat - 1)

        CountAc = New OleDb.OleDbCommand("SELECT COUNT(*) FROM Allotments WHERE Trans_ID = @TransID", pblConnectionObject)
        CountAc.Parameters.AddWithValue("@TransID", TransID).OleDbType = OleDb.OleDbType.Integer
        NumInstAllot = CountAc.ExecuteScalar

        CountCat = New OleDb.OleDbCommand("SELECT Type, TrDate, Description, IsDeleted FROM Transactions " _
                          & "WHERE Trans_ID = @TransID", pblConnectionObject)
        CountCat.Parameters.AddWithValue("@TransID", TransID).OleDbType = OleDb.OleDbType.Integer
        CatReader = CountCat.ExecuteReader()
        ' Trans_ID selects a single transaction; if more rows came back, the last one read would
        ' win.
        While CatReader.Read = True
            origType = CatReader.GetString(0)
            origDate = CatReader.GetDateTime(1)
            origDescription = CatReader.GetString(2)
            origDeleted = CatReader.GetBoolean(3)
        End While
        CatReader.Close()

        lp = 0
        ' Sorting by Acc_Trans_ID makes the row order, and therefore every index stored in
        ' PrimaryAct, ReimbAct and TargAct, the same every time the form is loaded.
        CountCat = New OleDb.OleDbCommand("SELECT Acc_Trans_ID, Act_ID, Amount, CheckNum, IsVerified, Cat_Trans_ID FROM " _
            & "Trans_Account WHERE Trans_ID = @TransID ORDER by Acc_Trans_ID", pblConnectionObject)
        CountCat.Parameters.AddWithValue("@TransID", TransID).OleDbType = OleDb.OleDbType.Integer
        CatReader = CountCat.ExecuteReader()
        While CatReader.Read = True
            origIDAct(lp) = CatReader.GetValue(0)
            origActID(lp) = CatReader.GetValue(1)
            origActAmt(lp) = CatReader.GetValue(2)
            origActTrckng(lp) = CatReader.GetString(3)
            origActVerf(lp) = CatReader.GetBoolean(4)
            origActIDCat(lp) = CatReader.GetValue(5)
            ' PrimaryAct is only reassigned here; with no row linked to 1 it keeps its default of
            ' 0.
            If origActIDCat(lp) = 1 Then
                PrimaryAct = lp
            End If
            lp = lp + 1
        End While
        CatReader.Close()

        If NumInstCat > 0 Then
            lp = 0
            ' Category rows come in Cat_Trans_ID order, so index 0 is shown in the single category
            ' box or in split 1, index 1 in split 2, and so on.
            CountCat = New OleDb.OleDbCommand("SELECT Cat_Trans_ID, CatInc_ID, Amount FROM Trans_Category " _
                & "WHERE Trans_ID = @TransID ORDER BY Cat_Trans_ID", pblConnectionObject)
            CountCat.Parameters.AddWithValue("@TransID", TransID).OleDbType = OleDb.OleDbType.Integer
            CatReader = CountCat.ExecuteReader()
            While CatReader.Read = True
                origIDCat(lp) = CatReader.GetValue(0)
                origCatID(lp) = CatReader.GetValue(1)
                origCatAmt(lp) = CatReader.GetValue(2)
                lp = lp + 1
            End While
            CatReader.Close()
        End If

        ' When no allotment exists, origIDAllot, origAllotCat and origAllotAmt keep their zero
        ' defaults.
        If NumInstAllot > 0 Then
            CountCat = New OleDb.OleDbCommand("SELECT Allotment_ID, CatInc_ID, Amount FROM Allotments " _
                & "WHERE Trans_ID = @TransID", pblConnectionObject)
            CountCat.Parameters.AddWithValue("@TransID", TransID).OleDbType = OleDb.OleDbType.Integer
            CatReader = CountCat.ExecuteReader()
            While CatReader.Read = True
                origIDAllot = CatReader.GetValue(0)
                origAllotCat = CatReader.GetValue(1)
                origAllotAmt = CatReader.GetValue(2)
            End While
            CatReader.Close()
        End If
        pblConnectionObject.Close()

        txbType.Text = origType
        txbDocDate.Text = Format(origDate, "M/d/yyyy")
        txbDescription.Text = origDescription
        ' Finds the combo row whose ID string equals the stored account ID; if none matches, the
        ' preferred account stays selected.
        For lp = 0 To AccountList.GetUpperBound(0)
            If AccountList(lp, 0) = origActID(PrimaryAct).ToString Then
                cmbAccount.SelectedIndex = lp
                Exit For
            End If
        Next
        txbTracking.Text = origActTrckng(PrimaryAct)
        chbVerified.Checked = origActVerf(PrimaryAct)
        chbDeleted.Checked = origDeleted
        ' Deleted transactions, archived-category expenses and transactions whose first account
        ' row is linked to 5 become read-only. The delete button turns into Un-Delete, and Save is
        ' disabled.
        If origDeleted Or origCatID(0) = pblArchiveCatID Or origActIDCat(0) = 5 Then
            Me.cmbDelete.Text = "Un-Delete"
            Me.txbDocDate.ReadOnly = True
            Me.txbAmount.ReadOnly = True
            Me.txbDescription.ReadOnly = True
            Me.cmbAccount.Enabled = False
            Me.txbTracking.ReadOnly = True
            Me.cmbCategory.Enabled = False
            Me.chbSubdivide.Enabled = False
            Me.txbSubAmount1.ReadOnly = True
            Me.txbSubAmount2.ReadOnly = True
            Me.txbSubAmount3.ReadOnly = True
            Me.txbSubAmount4.ReadOnly = True
            Me.txbSubAmount5.ReadOnly = True
            Me.cmbSubCategory1.Enabled = False
            Me.cmbSubCategory2.Enabled = False
            Me.cmbSubCategory3.Enabled = False
            Me.cmbSubCategory4.Enabled = False
            Me.cmbSubCategory5.Enabled = False
            Me.cmbTrgtAcct.Enabled = False
            Me.chbVerified.Enabled = False
            Me.chbReimburse.Enabled = False
            Me.txbReimbAmt.ReadOnly = True
            Me.cbtSave.Enabled = False
            Me.cmbIncomeCat.Enabled = False
            Me.txbAllocated.ReadOnly = True
        End If

        Select Case origType
            Case "Expense"
                ' Expense and transfer amounts are stored negative on the primary row and negated
                ' for display; a stored -25 shows as 25 in currency format.
                txbAmount.Text = Format(origActAmt(PrimaryAct) * -1, "c")
                If origCatID(0) = pblArchiveCatID Then
                    cmbDelete.Visible = False
                    cmbCategory.Visible = False
                    chbSubdivide.Visible = False
                    lblCategory.Visible = False
                ElseIf origActIDCat(0) = 5 Then
                    cmbDelete.Visible = False
                End If
                ' Up to five category rows are shown; any rows past the fifth are not put into a
                ' box.
                Select Case NumInstCat
                    Case Is <= 1
                        chbSubdivide.Checked = False
                        For lp = 0 To CategoryList.GetUpperBound(0)
                            If CategoryList(lp, 0) = origCatID(0).ToString Then
                                cmbCategory.SelectedIndex = lp
                                Exit For
                            End If
                        Next
                    Case Is > 1
                        chbSubdivide.Checked = True
                        txbSubAmount1.Text = Format(origCatAmt(0), "c")
                        For lp = 0 To CategoryList.GetUpperBound(0)
                            If CategoryList(lp, 0) = origCatID(0).ToString Then
                                cmbSubCategory1.SelectedIndex = lp
                                Exit For
                            End If
                        Next
                        txbSubAmount2.Text = Format(origCatAmt(1), "c")
                        For lp = 0 To CategoryList.GetUpperBound(0)
                            If CategoryList(lp, 0) = origCatID(1).ToString Then
                                cmbSubCategory2.SelectedIndex = lp
                                Exit For
                            End If
                        Next
                        If NumInstCat > 2 Then
                            txbSubAmount3.Text = Format(origCatAmt(2), "c")
                            For lp = 0 To CategoryList.GetUpperBound(0)
                                If CategoryList(lp, 0) = origCatID(2).ToString Then
                                    cmbSubCategory3.SelectedIndex = lp
                                    Exit For
                                End If
                            Next
                            If NumInstCat > 3 Then
                                txbSubAmount4.Text = Format(origCatAmt(3), "c")
                                For lp = 0 To CategoryList.GetUpperBound(0)
                                    If CategoryList(lp, 0) = origCatID(3).ToString Then
                                        cmbSubCategory4.SelectedIndex = lp
                                        Exit For
                                    End If
                                Next
                                If NumInstCat > 4 Then
                                    txbSubAmount5.Text = Format(origCatAmt(4), "c")
                                    For lp = 0 To CategoryList.GetUpperBound(0)
                                        If CategoryList(lp, 0) = origCatID(4).ToString Then
                                            cmbSubCategory5.SelectedIndex = lp
                                            Exit For
                                        End If
                                    Next
                                End If
                            End If
                        End If
                End Select

            Case "Income"
                ' Income is stored positive on the primary row, so it is shown as stored.
                txbAmount.Text = Format(origActAmt(PrimaryAct), "c")
                If origCatID(0) = pblArchiveCatID Or origActIDCat(0) = 5 Then
                    cmbDelete.Visible = False
                End If
                cmbCategory.Visible = False
                chbSubdivide.Visible = False
                lblCategory.Visible = False
                chbReimburse.Visible = True
                cmbIncomeCat.Visible = True
                lblIncomeCat.Visible = True
                txbAllocated.Visible = True
                lblAllocated.Visible = True

                ' Setting SelectedIndex raises cmbIncomeCat_SelectedIndexChanged, which can write
                ' a computed allocation into txbAllocated; the stored allocation is written
                ' afterwards so it wins.
                If origAllotAmt <> 0 Then
                    For lp = 0 To IncomeList.GetUpperBound(0)
                        If IncomeList(lp, 0) = origAllotCat.ToString Then
                            cmbIncomeCat.SelectedIndex = lp
                            Exit For
                        End If
                    Next
                Else
                    cmbIncomeCat.SelectedIndex = IncPrefrow
                    ' With no allotment, matching fore and back colors hide the category text;
                    ' txbAllocated_TextChanged restores normal colors once the allocation box
                    ' holds a number.
                    cmbIncomeCat.BackColor = SystemColors.Control
                    cmbIncomeCat.ForeColor = SystemColors.Control
                    tips.SetToolTip(cmbIncomeCat, "No income allocated")
                End If
                txbAllocated.Text = Format(origAllotAmt, "c")

                ' With two or more account rows, the row other than the primary is shown as a
                ' reimbursement only if it is on the receivables account.
                If NumInstAc > 1 Then
                    If PrimaryAct = 0 Then
                        ReimbAct = 1
                    Else
                        ReimbAct = 0
                    End If
                    If origActID(ReimbAct) = pblReceivablesActID Then
                        chbReimburse.Checked = True
                        txbReimbAmt.Text = Format(origActAmt(ReimbAct), "c")
                    End If
                End If

            Case "Transfer"
                txbAmount.Text = Format(origActAmt(PrimaryAct) * -1, "c")
                cmbCategory.Visible = False
                chbSubdivide.Visible = False
                lblCategory.Visible = False
                cmbTrgtAcct.Visible = True
                lblTrgtAcct.Visible = True
                lblAccount.Text = "Transfer From Account"

                ' The transfer target is taken as whichever of the first two rows is not primary,
                ' so a transfer is expected to have at least two account rows.
                If PrimaryAct = 0 Then
                    TargAct = 1
                Else
                    TargAct = 0
                End If
                For lp = 0 To AccountList.GetUpperBound(0)
                    If AccountList(lp, 0) = origActID(TargAct).ToString Then
                        cmbTrgtAcct.SelectedIndex = lp
                        Exit For
                    End If
                Next
        End Select


        ' Filling the controls above raised the TextChanged and SelectedIndexChanged handlers, so
        ' all change flags are reset here; otherwise the dialog would report changes the user
        ' never made.
        AmChanged = False
        SubAm2Changed = False
        SubAm3Changed = False
        SubAm4Changed = False
        SubAm5Changed = False
        AllAmChanged = False
        ReAmChanged = False
        ResumeLayout()
        txbAmount.Select()
        AllocManAdj = False
        newEntries = False
        ' The description handler is attached only now, with no Handles clause, so loading the
        ' stored description does not start an autocomplete lookup.
        AddHandler txbDescription.TextChanged, AddressOf txbDescription_TextChanged
    End Sub

    Private Sub cbtHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtHelp.Click
        Dim Usage As New HelpView("UserManual", "4. Changing Transactions")
        Usage.MinimizeBox = False
        Usage.ShowDialog()
    End Sub

    Private Sub cbtClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtClose.Click
        ' Under Mono the button's own DialogResult has already raised Closing, which asked; a Cancel there left
        ' None, and closing again here would ask twice more.
        If Me.DialogResult = Windows.Forms.DialogResult.None Then Exit Sub
        ' Closing still raises ClosingEvent, which asks for confirmation when newEntries is set.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub cbtSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtSave.Click
        Dim TrDate As Date
        Dim Amount As Decimal
        Dim Description As String
        Dim Tracking As String
        Dim Verified As Boolean
        Dim CategoryIDs(4) As Integer
        Dim ActName As String
        Dim ActID As Integer
        Dim ActType As String
        Dim PayToActID As Integer
        Dim FindCatInfo(1) As Integer
        Dim IncomeCat As Integer
        Dim ReimbAmount As Decimal
        Dim AllocAmount As Decimal
        Dim TrgtActID As Integer
        Dim NewID As Integer
        Dim lp As Integer
        Dim ActWarning As TimeSpan

        ' Every original row starts unkept. The branches below set the flags for the rows they
        ' rewrite, and the loops at the end delete the rest.
        KeepOldAct = New Boolean(origIDAct.GetUpperBound(0)) {}
        Dim KeepOldCat(origIDCat.GetUpperBound(0)) As Boolean

        If IsDate(txbDocDate.Text) Then
            ' Implicit conversion of the text into Date, safe because IsDate has just checked it.
            TrDate = txbDocDate.Text
        Else
            MsgBox("You must enter a valid date.", , "Invalid entry")
            txbDocDate.Focus()
            Exit Sub
        End If
        ' The check works in both directions: a date more than 250 days before or after today, for
        ' example 300 days ahead, asks for confirmation.
        ActWarning = TrDate.Subtract(Today)
        If Math.Abs(ActWarning.Days) > 250 Then
            If MsgBox("Are you sure you want to post the transaction for " & Format(TrDate, "M/d/yyyy") & "?", MsgBoxStyle.YesNo, _
                "Check Date (more than 8 months in past)") = MsgBoxResult.No Then
                Exit Sub
            End If
        End If
        If IsNumeric(txbAmount.Text) Then
            Amount = txbAmount.Text
        Else
            MsgBox("Amount must be a numeric value.", , "Invalid entry")
            txbAmount.Focus()
            Exit Sub
        End If
        ' Asks only when pblWarnNegExp is on and the entered amount is negative while the stored
        ' amount had the usual sign for its type (negative on the primary row for expense and
        ' transfer, positive for income). Editing a normal $40 expense to -40 asks; a stored
        ' negative expense does not ask again.
        If Amount < 0 And (((origType <> "Income" And origActAmt(PrimaryAct) < 0) Or (origType = "Income" And origActAmt(PrimaryAct) > 0)) _
            And pblWarnNegExp = True) Then
            Dim ConfirmAmount As New CheckNegExp()
            ConfirmAmount.GetInput(origType)
            ConfirmAmount.ShowDialog()
            If ConfirmAmount.DialogResult = Windows.Forms.DialogResult.No Then
                txbAmount.Focus()
                Exit Sub
            End If
        End If
        If Amount < -999999999999 Or Amount > 999999999999 Then
            MsgBox("Amount is too large.  Maximum amount is +/- 999,999,999,999.", MsgBoxStyle.Critical, "Invalid entry")
            txbAmount.Focus()
            Exit Sub
        End If
        Description = txbDescription.Text
        If Description = "" Then
            MsgBox("Enter a description.", , "Invalid entry")
            txbDescription.Focus()
            Exit Sub
        End If
        Verified = chbVerified.Checked
        Tracking = txbTracking.Text

        ActName = cmbAccount.SelectedItem
        ' Column 0 holds the ID as text and converts to Integer on assignment.
        ActID = AccountList(cmbAccount.SelectedIndex, 0)
        ActType = AccountList(cmbAccount.SelectedIndex, 2)
        ' Moving to an account flagged in column 4 needs confirmation; answering No restores the
        ' original account and abandons the save.
        If AccountList(cmbAccount.SelectedIndex, 4) = "True" And ActID <> origActID(PrimaryAct) Then
            If MsgBox("Are you sure you want to change the account to a deleted or archived account?", MsgBoxStyle.YesNo, _
                "Deleted or Archived Account") = MsgBoxResult.No Then
                For lp = 0 To AccountList.GetUpperBound(0)
                    If AccountList(lp, 0) = origActID(PrimaryAct).ToString Then
                        cmbAccount.SelectedIndex = lp
                        Exit For
                    End If
                Next
                cmbAccount.Focus()
                Exit Sub
            End If
        End If

        Select Case origType
            Case "Expense"
                ' Default pay-to account for a debt payment, which the DebtPaymentAccount dialog
                ' lets the user change.
                PayToActID = pblOtherDebtActID

                Select Case chbSubdivide.Checked
                    Case False
                        CategoryIDs(0) = CategoryList(cmbCategory.SelectedIndex, 0)
                        If CategoryIDs(0) = pblFreeCatID Then
                            If MsgBox("Are you sure this expense should not be budgeted?" & vbLf & vbLf _
                        & "Anything assigned to the 'Free' Category will be not be budgeted and will reduce Free Assets.", _
                        MsgBoxStyle.YesNo, "Check Free") = MsgBoxResult.No Then
                                cmbCategory.Focus()
                                Exit Sub
                            End If
                        End If
                        ' A debt payment needs a second account row to receive the payment. If the
                        ' transaction already has one linked to a debt-payment category row, its
                        ' account is offered as the default in the dialog.
                        If CategoryIDs(0) = pblDebtPayCatID Then
                            If ActID = pblOtherDebtActID Then
                                If MsgBox("Are you sure you want to pay off debt with the 'Other Debt' account?", MsgBoxStyle.YesNo, _
                                    "Check Other Debt") = MsgBoxResult.No Then
                                    cmbAccount.Focus()
                                    Exit Sub
                                End If
                            End If
                            ' Searching needs at least two account rows, because the primary row
                            ' alone can never be a linked row.
                            If origIDAct.GetUpperBound(0) > 0 Then
                                FindCatInfo = FindActCat(pblDebtPayCatID)
                                If FindCatInfo(0) > -1 Then
                                    PayToActID = origActID(FindCatInfo(0))
                                End If
                            End If
                            Dim ChooseAccount As New DebtPaymentAccount(PayToActID)
                            ChooseAccount.ShowDialog()
                            If ChooseAccount.DialogResult = Windows.Forms.DialogResult.Cancel Then
                                Exit Sub
                            Else
                                PayToActID = ChooseAccount.PayToActID
                            End If
                        End If
                        UpdateTr(TransID, TrDate, Description)
                        ' The primary row gets the negated amount and link 1; a 100 expense writes
                        ' -100.
                        UpdateAc(origIDAct(PrimaryAct), ActID, (Amount * -1), Tracking, Verified, 1)
                        ' Marking the primary row before any FindActCat call keeps the search from
                        ' returning it.
                        KeepOldAct(PrimaryAct) = True
                        UpdateCat(origIDCat(0), CategoryIDs(0), Amount)
                        KeepOldCat(0) = True
                        ' A loan also books the negated amount to receivables, linked to category
                        ' row origIDCat(0): a 100 loan writes -100 to the primary row and -100 to
                        ' receivables. An existing linked loan row is reused, or a new one is
                        ' inserted.
                        If CategoryIDs(0) = pblLoanCatID Then
                            FindCatInfo = FindActCat(pblLoanCatID)
                            If FindCatInfo(0) > -1 Then
                                UpdateAc(origIDAct(FindCatInfo(0)), pblReceivablesActID, Amount * -1, origActTrckng(FindCatInfo(0)), _
                                origActVerf(FindCatInfo(0)), origIDCat(0))
                                KeepOldAct(FindCatInfo(0)) = True
                            Else
                                NewID = GetNewID("Trans_Account")
                                PostAc(NewID, TransID, pblReceivablesActID, Amount * -1, "", False, origIDCat(0))
                            End If
                        ElseIf CategoryIDs(0) = pblDebtPayCatID Then
                            ' A debt payment books the positive amount to the pay-to account; a
                            ' 100 payment writes +100 there. It reuses a linked row when one
                            ' exists.
                            FindCatInfo = FindActCat(pblDebtPayCatID)
                            If FindCatInfo(0) > -1 Then
                                UpdateAc(origIDAct(FindCatInfo(0)), PayToActID, Amount, origActTrckng(FindCatInfo(0)), _
                                origActVerf(FindCatInfo(0)), origIDCat(0))
                                KeepOldAct(FindCatInfo(0)) = True
                            Else
                                NewID = GetNewID("Trans_Account")
                                PostAc(NewID, TransID, PayToActID, Amount, "", False, origIDCat(0))
                            End If
                        End If

                    Case True
                        Dim SubCategoryIDs(5) As Integer
                        Dim AllocateAmount(5) As Decimal
                        Dim AccountInfo As DebtPaymentAccount
                        Dim IsFound As Boolean
                        Dim NewCatID As Integer
                        IsFound = False

                        ' Five splits are read; the sixth array slot is never used.
                        SubCategoryIDs(0) = CategoryList(cmbSubCategory1.SelectedIndex, 0)
                        SubCategoryIDs(1) = CategoryList(cmbSubCategory2.SelectedIndex, 0)
                        SubCategoryIDs(2) = CategoryList(cmbSubCategory3.SelectedIndex, 0)
                        SubCategoryIDs(3) = CategoryList(cmbSubCategory4.SelectedIndex, 0)
                        SubCategoryIDs(4) = CategoryList(cmbSubCategory5.SelectedIndex, 0)
                        For lp = 0 To 4
                            If SubCategoryIDs(lp) = pblFreeCatID Then
                                If MsgBox("Are you sure a portion of this expense should not be budgeted?" _
                                & vbLf & vbLf _
                                & "Anything assigned to the 'Free' Category will be not be budgeted and will reduce Free Assets.", _
                                MsgBoxStyle.YesNo, "Check Free") = MsgBoxResult.No Then
                                    cmbSubCategory1.Focus()
                                    Exit Sub
                                End If
                            End If
                            ' IsFound makes the pay-to dialog appear at most once, so every
                            ' debt-payment split shares the same PayToActID.
                            If SubCategoryIDs(lp) = pblDebtPayCatID And IsFound = False Then
                                If ActID = pblOtherDebtActID Then
                                    If MsgBox("Are you sure you want to pay off debt with the 'Other Debt' account?", MsgBoxStyle.YesNo, _
                                        "Check Other Debt") = MsgBoxResult.No Then
                                        cmbAccount.Focus()
                                        Exit Sub
                                    End If
                                End If

                                If origIDAct.GetUpperBound(0) > 0 Then
                                    FindCatInfo = FindActCat(pblDebtPayCatID)
                                    If FindCatInfo(0) > -1 Then
                                        PayToActID = origActID(FindCatInfo(0))
                                    End If
                                End If
                                AccountInfo = New DebtPaymentAccount(PayToActID)
                                AccountInfo.ShowDialog()
                                If AccountInfo.DialogResult = Windows.Forms.DialogResult.Cancel Then
                                    Exit Sub
                                Else
                                    IsFound = True
                                    PayToActID = AccountInfo.PayToActID
                                End If
                            End If
                        Next

                        ' Only splits 2 to 5 are checked. Split 1 is read-only and always
                        ' rewritten by ChangeSubAmount as the remainder.
                        If (txbSubAmount2.Text = "" Or IsNumeric(txbSubAmount2.Text)) And (txbSubAmount3.Text = "" Or IsNumeric(txbSubAmount3.Text)) And _
                            (txbSubAmount4.Text = "" Or IsNumeric(txbSubAmount4.Text)) And (txbSubAmount5.Text = "" Or IsNumeric(txbSubAmount5.Text)) Then

                            If txbSubAmount1.Text <> "" Then AllocateAmount(0) = txbSubAmount1.Text


                            If txbSubAmount2.Text <> "" Then AllocateAmount(1) = txbSubAmount2.Text
                            If txbSubAmount3.Text <> "" Then AllocateAmount(2) = txbSubAmount3.Text
                            If txbSubAmount4.Text <> "" Then AllocateAmount(3) = txbSubAmount4.Text
                            If txbSubAmount5.Text <> "" Then AllocateAmount(4) = txbSubAmount5.Text
                        Else
                            MsgBox("Category allocation amounts must be numeric values.", , "Invalid entry")
                            txbSubAmount2.Focus()
                            Exit Sub
                        End If

                        UpdateTr(TransID, TrDate, Description)
                        UpdateAc(origIDAct(PrimaryAct), ActID, (Amount * -1), Tracking, Verified, 1)
                        KeepOldAct(PrimaryAct) = True
                        ' Splits with a zero amount are skipped, and their original category rows
                        ' are not kept, so they are deleted below. Existing rows are reused by
                        ' position and extra splits get new rows: two stored splits edited into
                        ' three nonzero ones update rows 0 and 1 and insert one new row.
                        For lp = 0 To 4
                            If AllocateAmount(lp) <> 0 Then
                                If lp <= origIDCat.GetUpperBound(0) Then
                                    UpdateCat(origIDCat(lp), SubCategoryIDs(lp), AllocateAmount(lp))
                                    KeepOldCat(lp) = True
                                    NewCatID = origIDCat(lp)
                                Else
                                    NewCatID = GetNewID("Trans_Category")
                                    PostCat(NewCatID, TransID, SubCategoryIDs(lp), AllocateAmount(lp))
                                End If
                                ' Same loan and debt-payment handling as the single-category case,
                                ' but linked to the split's own category row. Because FindActCat
                                ' skips kept rows, two loan splits each take a different existing
                                ' row or insert a new one.
                                If SubCategoryIDs(lp) = pblLoanCatID Then
                                    FindCatInfo = FindActCat(pblLoanCatID)
                                    If FindCatInfo(0) > -1 Then
                                        UpdateAc(origIDAct(FindCatInfo(0)), pblReceivablesActID, AllocateAmount(lp) * -1, _
                                            origActTrckng(FindCatInfo(0)), origActVerf(FindCatInfo(0)), NewCatID)
                                        KeepOldAct(FindCatInfo(0)) = True
                                    Else
                                        NewID = GetNewID("Trans_Account")
                                        PostAc(NewID, TransID, pblReceivablesActID, AllocateAmount(lp) * -1, "", False, NewCatID)
                                    End If
                                ElseIf SubCategoryIDs(lp) = pblDebtPayCatID Then
                                    FindCatInfo = FindActCat(pblDebtPayCatID)
                                    If FindCatInfo(0) > -1 Then
                                        UpdateAc(origIDAct(FindCatInfo(0)), PayToActID, AllocateAmount(lp), origActTrckng(FindCatInfo(0)), _
                                            origActVerf(FindCatInfo(0)), NewCatID)
                                        KeepOldAct(FindCatInfo(0)) = True
                                    Else
                                        NewID = GetNewID("Trans_Account")
                                        PostAc(NewID, TransID, PayToActID, AllocateAmount(lp), "", False, NewCatID)
                                    End If
                                End If
                            End If
                        Next lp
                End Select

            Case "Income"
                ' Posting income to a credit account or to the other-debt account needs
                ' confirmation.
                If ActType = "Credit" Or (ActID = pblOtherDebtActID) Then
                    If MsgBox("Are you sure you want to post income to a credit account?" _
                        & vbLf & "This should only be used if paying debts directly with income.", _
                        MsgBoxStyle.YesNo, "Check account") = MsgBoxResult.No Then
                        cmbAccount.Focus()
                        Exit Sub
                    End If
                End If
                ' A blank reimbursement box counts as zero, which is then rejected while the
                ' reimbursement box is checked. An amount larger in magnitude than the income is
                ' rejected, and an amount of opposite sign needs confirmation.
                ReimbAmount = 0
                If chbReimburse.Checked = True Then
                    If txbReimbAmt.Text = "" Then
                        ReimbAmount = 0
                    ElseIf IsNumeric(txbReimbAmt.Text) Then
                        ReimbAmount = txbReimbAmt.Text
                    Else
                        MsgBox("Reimbursement amount must be a numeric value.", , "Invalid entry")
                        txbReimbAmt.Focus()
                        Exit Sub
                    End If
                    If ReimbAmount = 0 Then
                        MsgBox("Reimbursement option selected, but no reimbursement amount entered.", , "Missing reimbursement")
                        txbReimbAmt.Focus()
                        Exit Sub
                    ElseIf Math.Abs(ReimbAmount) > Math.Abs(Amount) Then
                        MsgBox("Reimbursement amount cannot be greater than transaction amount.", , "Invalid entry")
                        txbReimbAmt.Focus()
                        Exit Sub
                    ElseIf Math.Sign(ReimbAmount) <> Math.Sign(Amount) Then
                        If MsgBox("Are you sure you want to post a negative reimbursement?", MsgBoxStyle.YesNo, "Check reimbursement") = MsgBoxResult.No Then
                            txbReimbAmt.Focus()
                            Exit Sub
                        End If
                    End If
                End If

                AllocAmount = 0
                If txbAllocated.Text <> "" Then
                    If IsNumeric(txbAllocated.Text) Then
                        AllocAmount = txbAllocated.Text
                    Else
                        MsgBox("Allocated amount must be a numeric value.", , "Invalid entry")
                        txbAllocated.Focus()
                        Exit Sub
                    End If
                    ' The allocation must have the same sign as the income, and allocation plus
                    ' reimbursement may not exceed it in magnitude. With income 500 and
                    ' reimbursement 200, an allocation of 350 gives 550 and is rejected, while 300
                    ' is accepted.
                    If Math.Sign(AllocAmount) <> Math.Sign(Amount) And AllocAmount <> 0 And Amount <> 0 Then
                        MsgBox("The sign of the allocation amount must be the same as the sign of the income.", MsgBoxStyle.OkOnly, "Incorrect sign")
                        txbAllocated.Focus()
                        Exit Sub
                    ElseIf Math.Abs(AllocAmount + ReimbAmount) > Math.Abs(Amount) Then
                        Dim ReimbMssg As String
                        ReimbMssg = ""
                        If ReimbAmount <> 0 Then
                            ReimbMssg = " plus reimbursement amount"
                        End If
                        MsgBox("Allocation amount" & ReimbMssg & " cannot be greater than transaction amount.", , "Invalid entry")
                        txbAllocated.Focus()
                        Exit Sub
                    End If
                    ' IncomeCat is only read when the allocation box is not blank; a blank box
                    ' leaves AllocAmount at 0, so it is never used.
                    IncomeCat = IncomeList(cmbIncomeCat.SelectedIndex, 0)
                    ' A nonzero column 3 means the income source allocates automatically; column 4
                    ' supplies the wording shown in the question.
                    If CDec(IncomeList(cmbIncomeCat.SelectedIndex, 3)) <> 0 And AllocAmount <> 0 Then
                        If MsgBox("This income source has an automatic " & IncomeList(cmbIncomeCat.SelectedIndex, 4) _
                        & " allocation.  Are you sure you want to post an additional manual allocation?", MsgBoxStyle.YesNo, "Allocation check") _
                        = MsgBoxResult.No Then
                            cmbIncomeCat.Focus()
                            Exit Sub
                        End If
                    End If
                End If

                UpdateTr(TransID, TrDate, Description)
                UpdateAc(origIDAct(PrimaryAct), ActID, Amount, Tracking, Verified, 1)
                KeepOldAct(PrimaryAct) = True
                ' The income category row receives only the part that is not a reimbursement: 500
                ' income with 200 reimbursed writes 300 here and 200 to receivables.
                UpdateCat(origIDCat(0), pblIncomeCatID, (Amount - ReimbAmount))
                KeepOldCat(0) = True
                If ReimbAmount <> 0 Then
                    ' Reuses an account row linked to the income category row other than the
                    ' already-kept primary row. Otherwise a new receivables row is inserted.
                    FindCatInfo = FindActCat(pblIncomeCatID)
                    If FindCatInfo(0) > -1 Then
                        UpdateAc(origIDAct(FindCatInfo(0)), pblReceivablesActID, ReimbAmount, origActTrckng(FindCatInfo(0)), _
                            origActVerf(FindCatInfo(0)), origIDCat(0))
                        KeepOldAct(FindCatInfo(0)) = True
                    Else
                        NewID = GetNewID("Trans_Account")
                        PostAc(NewID, TransID, pblReceivablesActID, ReimbAmount, "", False, origIDCat(0))
                    End If
                End If

                ' The allotment is updated when both old and new amounts exist, inserted when only
                ' the new amount exists, and removed when only the old one exists.
                If AllocAmount <> 0 Then
                    If origAllotAmt <> 0 Then
                        UpdateAllot(origIDAllot, IncomeCat, TrDate, AllocAmount)
                    Else
                        PostAllotment(IncomeCat, TrDate, AllocAmount, TransID)
                    End If
                ElseIf origAllotAmt <> 0 Then
                    RemoveAllot(origIDAllot)
                End If

            Case "Transfer"
                TrgtActID = AccountList(cmbTrgtAcct.SelectedIndex, 0)
                ' Transferring to the same account is allowed after confirmation.
                If TrgtActID = ActID Then
                    If MsgBox("Are you sure you want to transfer to and from the same account?", MsgBoxStyle.YesNo, _
                        "Check transfer account") = MsgBoxResult.No Then
                        cmbTrgtAcct.Focus()
                        Exit Sub
                    End If
                End If

                ' Same deleted-or-archived check as for the source account, this time against the
                ' original target row.
                If AccountList(cmbTrgtAcct.SelectedIndex, 4) = "True" And TrgtActID <> origActID(TargAct) Then
                    If MsgBox("Are you sure you want to change the target account to a deleted or archived account?", MsgBoxStyle.YesNo, _
                        "Deleted or Archived Account") = MsgBoxResult.No Then
                        For lp = 0 To AccountList.GetUpperBound(0)
                            If AccountList(lp, 0) = origActID(TargAct).ToString Then
                                cmbTrgtAcct.SelectedIndex = lp
                                Exit For
                            End If
                        Next
                        cmbTrgtAcct.Focus()
                        Exit Sub
                    End If
                End If

                UpdateTr(TransID, TrDate, Description)
                ' A transfer of 50 writes -50 to the source row (link 1) and +50 to the target row
                ' (link 2). Both rows are reused, so no rows are inserted.
                UpdateAc(origIDAct(PrimaryAct), ActID, Amount * -1, Tracking, Verified, 1)
                KeepOldAct(PrimaryAct) = True

                If PrimaryAct = 0 Then lp = 1 Else lp = 0
                UpdateAc(origIDAct(lp), TrgtActID, Amount, origActTrckng(lp), origActVerf(lp), 2)
                KeepOldAct(lp) = True

            Case Else
                MsgBox("Invalid transaction type", , "Invalid operation")
                ' newEntries is cleared so closing does not also raise the unsaved-changes prompt.
                newEntries = False
                Me.Close()
                Exit Sub
        End Select

        ' Runs after all writes: any original row no branch reused, such as a dropped split or a
        ' cleared reimbursement, is deleted.
        For lp = 0 To origIDAct.GetUpperBound(0)
            If KeepOldAct(lp) = False Then
                RemoveTrAct(origIDAct(lp))
            End If
        Next

        For lp = 0 To origIDCat.GetUpperBound(0)
            If KeepOldCat(lp) = False Then
                RemoveTrCat(origIDCat(lp))
            End If
        Next
        If Verified <> origActVerf(PrimaryAct) Then
            VerifChanged = True
        End If
        ' Cleared before Close so ClosingEvent does not ask about changes that were just saved.
        newEntries = False
        Me.DialogResult = Windows.Forms.DialogResult.OK
        MainScreen.UpdateBalances()
        Me.Close()
    End Sub

    Private Sub ClosingEvent(ByVal sender As System.Object, _
                              ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Cancelling the message sets e.Cancel, which keeps the form open with its edits.
        If newEntries = True Then
            If MsgBox("Changes will not be saved.  Click OK to continue without saving.", MsgBoxStyle.OkCancel, "Warning") = MsgBoxResult.Cancel Then
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub cmbDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbDelete.Click
        Dim Delete As Boolean
        Dim UpdateAc As OleDb.OleDbCommand
        Dim Message As String
        ' Confirmation is asked only when deleting. Message stays Nothing without an allotment,
        ' and concatenating Nothing adds no text.
        If origDeleted = False Then
            If origAllotAmt <> 0 Then
                Message = vbLf & vbLf & "NOTE:  Income allotments connected to" & vbLf _
                    & "this transaction will also be deleted."
            End If
            If MsgBox("Are you sure you want to delete this transaction?" & Message, MsgBoxStyle.YesNo, _
            "Delete Transaction") = MsgBoxResult.No Then Exit Sub
        End If

        If origDeleted = False Then
            Delete = True
            newEntries = False
            ' The allotment row is removed right away on delete; un-deleting offers to create a
            ' new one instead.
            If origAllotAmt <> 0 Then
                RemoveAllot(origIDAllot)
            End If
        Else
            Delete = False
            ' Un-deleting income offers an allotment for the income net of reimbursement: 500 with
            ' 200 reimbursed offers 300. The offered allocation is 0 when the selected income
            ' source allocates automatically.
            If origType = "Income" Then
                Dim ReimbAmt As Decimal
                Dim IncAmt As Decimal
                Dim AllocOrNot As AllocOrNot
                Dim AllocAmt As Decimal

                ReimbAmt = 0
                If chbReimburse.Checked Then
                    ReimbAmt = txbReimbAmt.Text
                End If

                IncAmt = txbAmount.Text - ReimbAmt
                AllocAmt = IncAmt
                If CDec(IncomeList(cmbIncomeCat.SelectedIndex, 3)) <> 0 Then AllocAmt = 0

                AllocOrNot = New AllocOrNot
                AllocOrNot.GetInput(IncAmt, IncomeList(cmbIncomeCat.SelectedIndex, 0), AllocAmt, False)
                AllocOrNot.ShowDialog()
                If AllocOrNot.DialogResult = Windows.Forms.DialogResult.Yes Then
                    PostAllotment(AllocOrNot.AllocIncID, origDate, AllocOrNot.AllocAmt, TransID)
                End If
            End If
        End If

        ' OleDb parameters bind by position, so they are added in the order the placeholders
        ' appear in the SQL. The same holds for every command in this form.
        UpdateAc = New OleDb.OleDbCommand("UPDATE Transactions SET IsDeleted = @Deleted WHERE Trans_ID = @TransID", pblConnectionObject)
        UpdateAc.Parameters.AddWithValue("@Deleted", Delete)
        UpdateAc.Parameters.AddWithValue("@TransID", TransID)
        pblConnectionObject.Open()
        UpdateAc.ExecuteNonQuery()
        pblConnectionObject.Close()
        MainScreen.UpdateBalances()
        ' The IsDeleted flag is toggled, balances are refreshed, and the form closes; the other
        ' edits in the form are not saved here.
        Me.Close()
    End Sub

    Private Sub chbSubdivide_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbSubdivide.CheckedChanged
        ' Turning on subdivision copies the single category into split 1 and computes split 1 as
        ' the remainder; it is read-only because ChangeSubAmount owns it.
        If chbSubdivide.Checked = True Then
            ChangeSubAmount()
            Me.cmbSubCategory1.SelectedIndex = Me.cmbCategory.SelectedIndex
            Me.txbSubAmount1.ReadOnly = True
            Me.cmbCategory.Visible = False
            Me.txbSubAmount1.Visible = True
            Me.txbSubAmount2.Visible = True
            Me.txbSubAmount3.Visible = True
            Me.txbSubAmount4.Visible = True
            Me.txbSubAmount5.Visible = True
            Me.cmbSubCategory1.Visible = True
            Me.cmbSubCategory2.Visible = True
            Me.cmbSubCategory3.Visible = True
            Me.cmbSubCategory4.Visible = True
            Me.cmbSubCategory5.Visible = True
        Else
            ' Turning it off copies split 1's category back. Amounts left in splits 2 to 5 stay in
            ' their boxes but are ignored by the single-category save.
            Me.cmbCategory.SelectedIndex = Me.cmbSubCategory1.SelectedIndex
            Me.cmbCategory.Visible = True
            Me.txbSubAmount1.Visible = False
            Me.txbSubAmount2.Visible = False
            Me.txbSubAmount3.Visible = False
            Me.txbSubAmount4.Visible = False
            Me.txbSubAmount5.Visible = False
            Me.cmbSubCategory1.Visible = False
            Me.cmbSubCategory2.Visible = False
            Me.cmbSubCategory3.Visible = False
            Me.cmbSubCategory4.Visible = False
            Me.cmbSubCategory5.Visible = False
        End If
    End Sub

    Private Sub txbAmount_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txbAmount.KeyDown
        Select Case e.KeyCode
            Case Keys.F8
                ' F8 in the amount box opens the calculator, matching the button's tooltip.
                cbtCalculator.PerformClick()
        End Select
    End Sub

    Private Sub txbDocDate_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txbDocDate.GotFocus
        ' Selecting all text on focus lets a new value replace the old one at once; the handlers
        ' below do the same for the other amount boxes.
        Me.txbDocDate.SelectAll()
    End Sub
    Private Sub txbAmount_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txbAmount.GotFocus
        Me.txbAmount.SelectAll()
    End Sub
    Private Sub txbSubAmount2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txbSubAmount2.GotFocus
        Me.txbSubAmount2.SelectAll()
    End Sub
    Private Sub txbSubAmount3_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txbSubAmount3.GotFocus
        Me.txbSubAmount3.SelectAll()
    End Sub
    Private Sub txbSubAmount4_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txbSubAmount4.GotFocus
        Me.txbSubAmount4.SelectAll()
    End Sub
    Private Sub txbSubAmount5_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txbSubAmount5.GotFocus
        Me.txbSubAmount5.SelectAll()
    End Sub
    Private Sub txbAllocated_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txbAllocated.GotFocus
        Me.txbAllocated.SelectAll()
    End Sub
    Private Sub txbReimbAmt_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txbReimbAmt.GotFocus
        Me.txbReimbAmt.SelectAll()
    End Sub

    Private Sub txbAmount_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txbAmount.TextChanged
        ' Flags an edit so Leave reformats the box and ClosingEvent warns; the handlers below do
        ' the same for their own boxes.
        AmChanged = True
        newEntries = True
    End Sub
    Private Sub txbSubAmount2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txbSubAmount2.TextChanged
        SubAm2Changed = True
        newEntries = True
    End Sub
    Private Sub txbSubAmount3_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txbSubAmount3.TextChanged
        SubAm3Changed = True
        newEntries = True
    End Sub
    Private Sub txbSubAmount4_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txbSubAmount4.TextChanged
        SubAm4Changed = True
        newEntries = True
    End Sub
    Private Sub txbSubAmount5_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txbSubAmount5.TextChanged
        SubAm5Changed = True
        newEntries = True
    End Sub
    Private Sub txbAllocated_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txbAllocated.TextChanged
        AllAmChanged = True
        newEntries = True
        ' A numeric allocation restores the income category's normal colors and removes the "No
        ' income allocated" tooltip set in Load.
        If IsNumeric(txbAllocated.Text) Then
            cmbIncomeCat.BackColor = SystemColors.Window
            cmbIncomeCat.ForeColor = SystemColors.WindowText
            tips.SetToolTip(cmbIncomeCat, "")
        End If
    End Sub
    Private Sub txbReimbAmt_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txbReimbAmt.TextChanged
        ReAmChanged = True
        newEntries = True
    End Sub

    Private Sub txbDocDate_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txbDocDate.Leave
        ' Valid dates are rewritten as M/d/yyyy. An invalid date returns focus to the box, so the
        ' user cannot move on until it is fixed.
        If IsDate(txbDocDate.Text) Then
            txbDocDate.Text = Format(CDate(txbDocDate.Text), "M/d/yyyy")
        Else
            MsgBox("You must enter a valid date.", , "Invalid entry")
            txbDocDate.Focus()
            Exit Sub
        End If
    End Sub
    Private Sub txbAmount_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txbAmount.Leave
        Dim ReimbAmt As Decimal
        Dim AllocAmt As Decimal

        If AmChanged = True Then
            ' An empty amount is left as it is, but ChangeSubAmount still runs and treats it as 0.
            If txbAmount.Text = "" Then
            ElseIf IsNumeric(txbAmount.Text) Then
                txbAmount.Text = Format(CType(txbAmount.Text, Decimal), "c")
                If origType = "Income" Then
                    ReimbAmt = 0
                    AllocAmt = 0
                    If chbReimburse.Checked = True And IsNumeric(txbReimbAmt.Text) Then
                        ReimbAmt = txbReimbAmt.Text
                    End If
                    If IsNumeric(txbAllocated.Text) Then
                        AllocAmt = txbAllocated.Text
                    End If
                    ' For income, the allocation follows the amount. With no allocation and no
                    ' automatic allocation it becomes amount minus reimbursement, but never below
                    ' 0: 500 with 200 reimbursed gives 300. Otherwise it is capped at that figure:
                    ' an allocation of 400 on an amount lowered to 350 with no reimbursement
                    ' becomes 350.
                    If AllocAmt = 0 And CDec(IncomeList(cmbIncomeCat.SelectedIndex, 3)) = 0 Then
                        txbAllocated.Text = Format(Math.Max(0, (txbAmount.Text - ReimbAmt)), "c")
                    Else
                        txbAllocated.Text = Format(Math.Min(AllocAmt, Math.Max(0, (txbAmount.Text - ReimbAmt))), "c")
                    End If
                End If
            Else
                MsgBox("Amount must be a numeric value.", , "Invalid entry")
                txbAmount.Focus()
                Exit Sub
            End If
            ChangeSubAmount()
        End If
    End Sub
    Private Sub txbSubAmount2_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txbSubAmount2.Leave
        ' Each split box follows the same pattern: reformat edited numeric text, keep focus on
        ' invalid text, then recompute split 1.
        If SubAm2Changed = True Then
            If txbSubAmount2.Text = "" Then
            ElseIf IsNumeric(txbSubAmount2.Text) Then
                txbSubAmount2.Text = Format(CType(txbSubAmount2.Text, Decimal), "c")
            Else
                MsgBox("Amount must be a numeric value.", , "Invalid entry")
                txbSubAmount2.Focus()
                Exit Sub
            End If
            ChangeSubAmount()
        End If
    End Sub
    Private Sub txbSubAmount3_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txbSubAmount3.Leave
        If SubAm3Changed = True Then
            If txbSubAmount3.Text = "" Then
            ElseIf IsNumeric(txbSubAmount3.Text) Then
                txbSubAmount3.Text = Format(CType(txbSubAmount3.Text, Decimal), "c")
            Else
                MsgBox("Amount must be a numeric value.", , "Invalid entry")
                txbSubAmount3.Focus()
                Exit Sub
            End If
            ChangeSubAmount()
        End If
    End Sub
    Private Sub txbSubAmount4_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txbSubAmount4.Leave
        If SubAm4Changed = True Then
            If txbSubAmount4.Text = "" Then
            ElseIf IsNumeric(txbSubAmount4.Text) Then
                txbSubAmount4.Text = Format(CType(txbSubAmount4.Text, Decimal), "c")
            Else
                MsgBox("Amount must be a numeric value.", , "Invalid entry")
                txbSubAmount4.Focus()
                Exit Sub
            End If
            ChangeSubAmount()
        End If
    End Sub
    Private Sub txbSubAmount5_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txbSubAmount5.Leave
        If SubAm5Changed = True Then
            If txbSubAmount5.Text = "" Then
            ElseIf IsNumeric(txbSubAmount5.Text) Then
                txbSubAmount5.Text = Format(CType(txbSubAmount5.Text, Decimal), "c")
            Else
                MsgBox("Amount must be a numeric value.", , "Invalid entry")
                txbSubAmount5.Focus()
                Exit Sub
            End If
            ChangeSubAmount()
        End If
    End Sub
    Private Sub txbAllocated_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txbAllocated.Leave
        If AllAmChanged = True Then
            If txbAllocated.Text = "" Then
            ElseIf IsNumeric(txbAllocated.Text) Then
                txbAllocated.Text = Format(CType(txbAllocated.Text, Decimal), "c")
            Else
                MsgBox("Allocated amount must be a numeric value.", , "Invalid entry")
                txbAllocated.Focus()
                Exit Sub
            End If
            ' Leaving an edited allocation marks it as manual, so later income-category changes
            ' leave it alone.
            AllAmChanged = False
            AllocManAdj = True
        End If
    End Sub
    Private Sub txbReimbAmt_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txbReimbAmt.Leave
        If ReAmChanged = True Then
            If txbReimbAmt.Text = "" Then
            ElseIf IsNumeric(txbReimbAmt.Text) Then
                txbReimbAmt.Text = Format(CType(txbReimbAmt.Text, Decimal), "c")
            Else
                MsgBox("Reimbursement amount must be a numeric value.", , "Invalid entry")
                txbReimbAmt.Focus()
                Exit Sub
            End If
            ReAmChanged = False
        End If
    End Sub
    ''' <summary>
    ''' Split 1 absorbs whatever the other splits do not cover, so the splits always add up to the
    ''' total. Non-numeric boxes count as 0: a total of 100 with splits of 30 and 20 gives 50, and
    ''' with splits of 80 and 40 gives -20.
    ''' </summary>
    Private Sub ChangeSubAmount()
        Dim FullAmount As Decimal
        Dim SubAmount1 As Decimal
        Dim SubAmount2 As Decimal
        Dim SubAmount3 As Decimal
        Dim SubAmount4 As Decimal
        Dim SubAmount5 As Decimal

        If IsNumeric(txbAmount.Text) Then FullAmount = txbAmount.Text Else FullAmount = 0
        If IsNumeric(txbSubAmount2.Text) Then SubAmount2 = txbSubAmount2.Text Else SubAmount2 = 0
        If IsNumeric(txbSubAmount3.Text) Then SubAmount3 = txbSubAmount3.Text Else SubAmount3 = 0
        If IsNumeric(txbSubAmount4.Text) Then SubAmount4 = txbSubAmount4.Text Else SubAmount4 = 0
        If IsNumeric(txbSubAmount5.Text) Then SubAmount5 = txbSubAmount5.Text Else SubAmount5 = 0
        SubAmount1 = FullAmount - SubAmount2 - SubAmount3 - SubAmount4 - SubAmount5

        txbSubAmount1.Text = Format(SubAmount1, "c")
        ' Clearing every amount flag means the next Leave does not reformat or recompute boxes
        ' that were already handled here.
        AmChanged = False
        SubAm2Changed = False
        SubAm3Changed = False
        SubAm4Changed = False
        SubAm5Changed = False
    End Sub

    Private Sub chbReimburse_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chbReimburse.CheckedChanged
        If chbReimburse.Checked = True Then
            Me.lblReimbAmt.Visible = True
            Me.txbReimbAmt.Visible = True
            ' A blank reimbursement is prefilled with amount minus allocation (500 and 300 give
            ' 200), or with the full amount, or with 0. Existing text is kept, and unchecking only
            ' hides the box.
            If txbReimbAmt.Text = "" Then
                If IsNumeric(txbAmount.Text) And IsNumeric(txbAllocated.Text) Then
                    txbReimbAmt.Text = Format(CType(txbAmount.Text, Decimal) - CType(txbAllocated.Text, Decimal), "c")
                ElseIf IsNumeric(txbAmount.Text) Then
                    txbReimbAmt.Text = Format(CType(txbAmount.Text, Decimal), "c")
                Else
                    txbReimbAmt.Text = Format(0, "c")
                End If
            End If
            txbReimbAmt.Focus()
        Else
            Me.lblReimbAmt.Visible = False
            Me.txbReimbAmt.Visible = False
        End If
    End Sub

    Private Sub txbDescription_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim OriginalLength As Integer
        Dim FilteredView As DataView
        Dim FoundDescrip As String

        ' The text is not searched again while it is empty or still a prefix of DescrMemory.
        newEntries = True
        If txbDescription.Text = "" Then
        ElseIf DescrMemory IsNot Nothing AndAlso DescrMemory.StartsWith(txbDescription.Text, StringComparison.Ordinal) Then
        Else
            OriginalLength = txbDescription.Text.Length
            Dim AutoDescrip As String = txbDescription.Text
            ' The typed text is escaped for a RowFilter LIKE pattern. Quotes are doubled inside
            ' the string literal, and the brackets and wildcard characters are wrapped in brackets
            ' so they match themselves.
            If AutoDescrip.IndexOf("'") > -1 Then AutoDescrip = AutoDescrip.Replace("'", "''")
            Dim EscapedDescrip As New System.Text.StringBuilder
            For Each DescrChar As Char In AutoDescrip
                If DescrChar = "["c Or DescrChar = "]"c Or DescrChar = "*"c Or DescrChar = "%"c Then
                    EscapedDescrip.Append("[" & DescrChar & "]")
                Else
                    EscapedDescrip.Append(DescrChar)
                End If
            Next
            AutoDescrip = EscapedDescrip.ToString
            ' FilteredView is the same object as DescrView, so the new RowFilter replaces the
            ' previous one, and the descending sort makes row 0 the match with the highest ID.
            FilteredView = DescrView
            FilteredView.RowFilter = "Dscr LIKE '" & AutoDescrip & "*'"
            If FilteredView.Count > 0 Then
                FoundDescrip = FilteredView(0)("Dscr")
            End If
            If FoundDescrip Is Nothing Then
            Else
                ' The completion replaces the text and selects the appended tail, so the next
                ' keystroke overwrites it. Setting Text raises this handler again before
                ' DescrMemory is updated.
                txbDescription.Text = FoundDescrip
                DescrMemory = FoundDescrip.Substring(0, OriginalLength)
                txbDescription.SelectionStart = OriginalLength
                txbDescription.SelectionLength = txbDescription.Text.Length - OriginalLength
            End If
        End If
    End Sub

    Private Sub cmbIncomeCat_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbIncomeCat.SelectedIndexChanged
        Dim ReimbAmt As Decimal
        Dim AllocAmt As Decimal
        Dim TransAmt As Decimal

        ' Unless the allocation was set by hand, choosing an income source without automatic
        ' allocation fills an empty or zero allocation with amount minus reimbursement, floored at
        ' 0. Choosing one with automatic allocation resets it to 0. This handler also fires while
        ' Load selects the category.
        If AllocManAdj = False Then
            If CDec(IncomeList(cmbIncomeCat.SelectedIndex, 3)) = 0 Then
                ReimbAmt = 0
                AllocAmt = 0
                TransAmt = 0
                If chbReimburse.Checked = True And IsNumeric(txbReimbAmt.Text) Then
                    ReimbAmt = txbReimbAmt.Text
                End If
                If IsNumeric(txbAmount.Text) Then TransAmt = txbAmount.Text
                If IsNumeric(txbAllocated.Text) Then
                    AllocAmt = txbAllocated.Text
                End If
                If AllocAmt = 0 Then
                    txbAllocated.Text = Format(Math.Max(0, (TransAmt - ReimbAmt)), "c")
                End If
            Else
                txbAllocated.Text = Format(0, "c")
            End If
        End If
        newEntries = True
    End Sub
    Private Sub OtherChanges(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txbDocDate.TextChanged, _
        cmbAccount.SelectedIndexChanged, txbTracking.TextChanged, cmbCategory.SelectedIndexChanged, lblTracking.TextChanged
        ' Any of these edits is enough for the close prompt; none of them has a dependent field to
        ' recalculate.
        newEntries = True
    End Sub

    Private Sub UpdateTr(ByVal tID As Integer, ByVal tDate As Date, ByVal tDesc As String)
        Dim TransChng As OleDb.OleDbCommand
        ' Besides the date and description, the Modified column is stamped with today's date on
        ' every save.
        TransChng = New OleDb.OleDbCommand("UPDATE Transactions SET TrDate = @tDate, Description = @Description, Modified = @Modified WHERE Trans_ID = @Trans_ID", pblConnectionObject)
        TransChng.Parameters.AddWithValue("@tDate", tDate).OleDbType = OleDb.OleDbType.Date
        TransChng.Parameters.AddWithValue("@Description", tDesc)
        TransChng.Parameters.AddWithValue("@Modified", Today).OleDbType = OleDb.OleDbType.Date
        TransChng.Parameters.AddWithValue("@Trans_ID", tID).OleDbType = OleDb.OleDbType.Integer
        pblConnectionObject.Open()
        TransChng.ExecuteNonQuery()
        pblConnectionObject.Close()
    End Sub

    ''' <summary>
    ''' Rewrites every column of one Trans_Account row by its ID. tIDCat is the link value: 1 for
    ''' primary, 2 for a transfer target, or a category row ID.
    ''' </summary>
    Private Sub UpdateAc(ByVal tIDAcc As Integer, ByVal tActID As Integer, ByVal tAmnt As Decimal, ByVal tTrck As String, ByVal tVerf As Boolean, ByVal tIDCat As Integer)
        Dim UpdateAcc As OleDb.OleDbCommand
        UpdateAcc = New OleDb.OleDbCommand("Update Trans_Account SET Act_ID = @AccID, Amount = @Amount, CheckNum = @CheckNum, IsVerified = @IsVerified, Cat_Trans_ID = @CatTID WHERE Acc_Trans_ID = @AccTID", pblConnectionObject)
        UpdateAcc.Parameters.AddWithValue("@AccID", tActID).OleDbType = OleDb.OleDbType.Integer
        UpdateAcc.Parameters.AddWithValue("@Amount", tAmnt).OleDbType = OleDb.OleDbType.Currency
        UpdateAcc.Parameters.AddWithValue("@CheckNum", tTrck)
        UpdateAcc.Parameters.AddWithValue("@IsVerified", tVerf).OleDbType = OleDb.OleDbType.Boolean
        UpdateAcc.Parameters.AddWithValue("@CatTID", tIDCat).OleDbType = OleDb.OleDbType.Integer
        UpdateAcc.Parameters.AddWithValue("@AccTID", tIDAcc).OleDbType = OleDb.OleDbType.Integer
        pblConnectionObject.Open()
        UpdateAcc.ExecuteNonQuery()
        pblConnectionObject.Close()
    End Sub

    ''' <summary>
    ''' Rewrites the category and amount of one Trans_Category row by its ID.
    ''' </summary>
    Private Sub UpdateCat(ByVal tIDCat As Integer, ByVal tCatID As Integer, ByVal tAmnt As Decimal)
        Dim UpdateCat As OleDb.OleDbCommand
        UpdateCat = New OleDb.OleDbCommand("UPDATE Trans_Category SET CatInc_ID = @CatIncID, Amount = @Amnt WHERE Cat_Trans_ID = @CatTrID", pblConnectionObject)
        UpdateCat.Parameters.AddWithValue("@CatIncID", tCatID).OleDbType = OleDb.OleDbType.Integer
        UpdateCat.Parameters.AddWithValue("@Amnt", tAmnt).OleDbType = OleDb.OleDbType.Currency
        UpdateCat.Parameters.AddWithValue("@CatTrID", tIDCat).OleDbType = OleDb.OleDbType.Integer
        pblConnectionObject.Open()
        UpdateCat.ExecuteNonQuery()
        pblConnectionObject.Close()
    End Sub

    ''' <summary>
    ''' Moves an existing allotment to the given income source, date and amount.
    ''' </summary>
    Private Sub UpdateAllot(ByVal IDAllot As Integer, ByVal IncID As Integer, ByVal tDate As Date, ByVal AllAmt As Decimal)
        Dim IncAlloted As OleDb.OleDbCommand
        IncAlloted = New OleDb.OleDbCommand("UPDATE Allotments SET CatInc_ID = @CatIncID, AlDate = @AlDate, Amount = @Amnt WHERE Allotment_ID = @IDAllot", pblConnectionObject)
        IncAlloted.Parameters.AddWithValue("@CatIncID", IncID).OleDbType = OleDb.OleDbType.Integer
        IncAlloted.Parameters.AddWithValue("@AlDate", tDate).OleDbType = OleDb.OleDbType.Date
        IncAlloted.Parameters.AddWithValue("@Amnt", AllAmt).OleDbType = OleDb.OleDbType.Currency
        IncAlloted.Parameters.AddWithValue("@IDAllot", IDAllot).OleDbType = OleDb.OleDbType.Integer
        pblConnectionObject.Open()
        IncAlloted.ExecuteNonQuery()
        pblConnectionObject.Close()
    End Sub

    ''' <summary>
    ''' Deletes one account row; Save calls it only for original rows that were not reused.
    ''' </summary>
    Private Sub RemoveTrAct(ByVal ID As Integer)
        Dim DeleteAcc As OleDb.OleDbCommand
        DeleteAcc = New OleDb.OleDbCommand("DELETE FROM Trans_Account WHERE Acc_Trans_ID = @ID", pblConnectionObject)
        DeleteAcc.Parameters.AddWithValue("@ID", ID).OleDbType = OleDb.OleDbType.Integer
        pblConnectionObject.Open()
        DeleteAcc.ExecuteNonQuery()
        pblConnectionObject.Close()
    End Sub
    Private Sub RemoveTrCat(ByVal ID As Integer)
        Dim DeleteCat As OleDb.OleDbCommand
        DeleteCat = New OleDb.OleDbCommand("DELETE FROM Trans_Category WHERE Cat_Trans_ID = @ID", pblConnectionObject)
        DeleteCat.Parameters.AddWithValue("@ID", ID).OleDbType = OleDb.OleDbType.Integer
        pblConnectionObject.Open()
        DeleteCat.ExecuteNonQuery()
        pblConnectionObject.Close()
    End Sub
    Private Sub RemoveAllot(ByVal ID As Integer)
        Dim DeleteAllot As OleDb.OleDbCommand
        DeleteAllot = New OleDb.OleDbCommand("DELETE FROM Allotments WHERE Allotment_ID = @ID", pblConnectionObject)
        DeleteAllot.Parameters.AddWithValue("@ID", ID).OleDbType = OleDb.OleDbType.Integer
        pblConnectionObject.Open()
        DeleteAllot.ExecuteNonQuery()
        pblConnectionObject.Close()
    End Sub

    ''' <summary>
    ''' Returns {account row index, category row index} for the first unkept account row linked to a
    ''' category row whose category is ExpectedCat. Only links above 1000 are checked, which
    ''' excludes links 1 and 2. For example, with link 1234 on account row 1 and category row 0
    ''' having ID 1234 and the loan category, searching for loans returns {1, 0}. When nothing
    ''' matches, slot 0 is -1, and callers then read only slot 0.
    ''' </summary>
    Private Function FindActCat(ByVal ExpectedCat As Integer) As Array
        Dim SrchActCat(1) As Integer
        Dim lp1 As Integer
        Dim lp2 As Integer

        For lp1 = 0 To origIDAct.GetUpperBound(0)
            If origActIDCat(lp1) > 1000 And KeepOldAct(lp1) = False Then
                For lp2 = 0 To origIDCat.GetUpperBound(0)
                    If origIDCat(lp2) = origActIDCat(lp1) And origCatID(lp2) = ExpectedCat Then
                        SrchActCat(0) = lp1
                        SrchActCat(1) = lp2
                        Return SrchActCat
                    End If
                Next
            End If
        Next
        SrchActCat(0) = -1
        Return SrchActCat
    End Function

    Private Sub cbtCalculator_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtCalculator.Click
        Dim AmtCalc As New Calculator
        AmtCalc.ShowDialog()
        ' The accepted value goes into the amount box and raises its TextChanged; returning focus
        ' lets the box's Leave handler reformat it and recompute the splits later.
        If AmtCalc.DialogResult = Windows.Forms.DialogResult.OK Then
            txbAmount.Text = (Format(AmtCalc.AcceptedVal, "c"))
        End If
        AmtCalc.Dispose()
        txbAmount.Focus()
    End Sub

    Private Sub tsmenuUndo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmenuUndo.Click
        Dim cntrl As TextBox
        ' The sender is a menu item whose Owner is the context menu, and SourceControl is the box
        ' that opened it. Focus comes first so the edit applies to that box.
        cntrl = sender.Owner.SourceControl
        cntrl.Focus()
        cntrl.Undo()
    End Sub
    Private Sub tsmenuCut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmenuCut.Click
        Dim cntrl As TextBox
        cntrl = sender.Owner.SourceControl
        cntrl.Focus()
        cntrl.Cut()
    End Sub
    Private Sub tsmenuCopy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmenuCopy.Click
        Dim cntrl As TextBox
        cntrl = sender.Owner.SourceControl
        cntrl.Focus()
        cntrl.Copy()
    End Sub
    Private Sub tsmenuPaste_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmenuPaste.Click
        Dim cntrl As TextBox
        cntrl = sender.Owner.SourceControl
        cntrl.Focus()
        cntrl.Paste()
    End Sub
    Private Sub tsmenuSelAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmenuSelAll.Click
        Dim cntrl As TextBox
        cntrl = sender.Owner.SourceControl
        cntrl.Focus()
        cntrl.SelectAll()
    End Sub

    Private Sub ContextMenu_Help(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmenuHelp.Click, tshelpmenuHelp.Click
        ' The context-menu help opens the help topic named after the control that opened the menu.
        HelpWindows_Post(sender.Owner.SourceControl.Name)
    End Sub
End Class
