' Runs the budget category window's toolbar and menu commands, the double-click shortcuts on
' category labels, and the recalculation of totals when an adjustment textbox loses focus. Most
' commands follow one pattern: reset the shared CancelAction flag, call a check such as
' CheckUnsavedAdj or FindSelected that may set it, and stop if it is set. Otherwise they open a
' dialog or child form and, when the dialog returns OK, rebuild the window with
' RemoveDynamicControls followed by Refresh_BudgetManager. SelectedCat, SelectedCName and
' SelCatType are shared selection state, filled by FindSelected or by the double-click handlers
' before ChangeCat runs. The ExpTB and IncTB tables in CatDataSet hold per-category values;
' GetAdjustments copies textbox entries into them and AdjustTotals recomputes labels from them, so
' GetAdjustments must run first.
Imports System.Data.OleDb

Partial Public Class BudgetManager
    Inherits System.Windows.Forms.Form

#Region "Dynamic Form Elements"

    ' dataset that mirrors CurrentCat values for statistics, transaction tags, and totals

    ' Radio buttons for selecting categories for final actions

    ' Dynamic Labels and TextBoxes

#End Region

#Region "Common Variables"

    ' Boolean - Is selection the one and only preferred category?

#End Region

    '*************************** Common Code For Forms ****************************

    Private Sub BudgetManager_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' CheckUnsavedAdj reports problems only by setting CancelAction, so the flag is cleared
        ' first to keep an earlier command's result from cancelling the close.
        CancelAction = False
        CheckUnsavedAdj()
        If CancelAction = True Then
            ' Can allow form close or cancel it
            e.Cancel = True
        End If

        ' Window state, position and size are stored as strings under the key "BM". This runs
        ' whether or not the close was cancelled above.
        SaveWinSettings("BM", pblVersionName, Me.WindowState.ToString, Me.Location.X.ToString, Me.Location.Y.ToString, Me.Width.ToString, Me.Height.ToString, "")
        Try
            ' if user has not left a field, event handler is still attached
            RemoveHandler Me.ActiveControl.Leave, AddressOf LeavingField
        Catch ex As Exception
            ' if no active control, do nothing
        End Try
    End Sub

    '**************************** Top Menu Items ****************************
#Region "Top Menu Items"

#Region "action menu"

    ''' <summary>
    ''' Opens the ledger child window for the category found by FindSelected.
    ''' </summary>
    Private Sub tsbHistory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbHistory.Click
        CancelAction = False
        ' FindSelected fills SelectedCName, SelectedCat and SelCatType, or sets CancelAction when
        ' nothing usable is selected.
        FindSelected()
        If CancelAction = True Then
            ClearAndFocus()
            Exit Sub
        End If

        ClearAndFocus()
        Dim NewChild As New CategoryLedger()
        NewChild.GetInput(SelectedCName, SelectedCat, SelCatType)
        ' The child's MDI parent is taken from Form.ActiveForm, the application's currently active
        ' form.
        NewChild.MdiParent = Form.ActiveForm
        NewChild.Show()
    End Sub

    Private Sub tsbStat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbStat.Click
        ' Check to see if there is a selected item
        CancelAction = False
        FindSelected()
        If CancelAction = True Then
            ClearAndFocus()
            Exit Sub
        End If

        ' Income categories are refused before any database work is done.
        If SelCatType = "Income" Then
            MsgBox("Statistics are not valid for income", MsgBoxStyle.Information, "Invalid selection")
            ClearAndFocus()
            Exit Sub
        End If

        ' The connection is opened once for both lookups and closed only after both scalars have
        ' been read.
        pblConnectionObject.Open()
        Dim YrDate As DateTime
        Dim AlDate As DateTime
        Dim EarlyDate As DateTime

        ' Get first date of year that transaction occurs
        Dim CatComm As New OleDbCommand("SELECT TrDate FROM Transactions " & _
            "INNER JOIN Trans_Category " & _
                "ON Transactions.Trans_ID = Trans_Category.Trans_ID WHERE CatInc_ID = @CatID ORDER BY TrDate", pblConnectionObject)
        CatComm.Parameters.AddWithValue("@CatID", SelectedCat).OleDbType = OleDbType.Integer
        Try
            ' ORDER BY TrDate makes ExecuteScalar return the earliest transaction date for the
            ' category. An empty result or a value that cannot be converted leaves YrDate at the
            ' default DateTime, which the later comparisons treat as "not found".
            YrDate = CDate(CatComm.ExecuteScalar)
        Catch ex As Exception
            YrDate = Nothing
        End Try

        'get first date of year that allotment is made
        Dim AlComm As New OleDbCommand("SELECT AlDate FROM Allotments WHERE CatInc_ID = @CtID ORDER BY AlDate", pblConnectionObject)
        AlComm.Parameters.AddWithValue("@CtID", SelectedCat).OleDbType = OleDbType.Integer
        Try
            ' Same pattern as above, giving the earliest allotment date or the default DateTime.
            AlDate = CDate(AlComm.ExecuteScalar)
        Catch ex As Exception
            AlDate = Nothing
        End Try

        pblConnectionObject.Close()

        ' Find earliest year using first transaction, first allotment, and/or current year
        If YrDate > Nothing Then
            ' Comparing with Nothing compares with DateTime.MinValue, so a real transaction date
            ' is used; otherwise the starting point falls back to today.
            EarlyDate = YrDate
        Else
            EarlyDate = Today
        End If
        ' An allotment date replaces EarlyDate only when one exists and is earlier. For example,
        ' with a first transaction in a later year and a first allotment in an earlier year, the
        ' allotment date wins. With neither found, EarlyDate stays at Today.
        If (AlDate > Nothing) And (AlDate < EarlyDate) Then
            EarlyDate = AlDate
        End If

        ' Create a dialog box to get user input for first year to be included in statistics
        Dim NewFrm As New CategoryStatsDate(EarlyDate)
        ' The dialog is seeded with the computed earliest date, and the user may change it.
        NewFrm.ShowDialog()
        ClearAndFocus()

        ' Only call new form if user properly closes form.  Use var to set start year
        If NewFrm.DialogResult = Windows.Forms.DialogResult.OK Then
            ' The start date comes from the dialog's textbox text, not from EarlyDate.
            EarlyDate = CDate(NewFrm.txbDate.Text)
            Dim NewChild As New CategoryStats(SelectedCat, EarlyDate)
            NewChild.MdiParent = Form.ActiveForm
            NewChild.Show()
        End If
    End Sub

    ''' <summary>
    ''' Builds a three-row summary table (expenses, income, unbudgeted) from the on-screen total
    ''' labels and hands it, with CatDataSet, to the printable view.
    ''' </summary>
    Private Sub tsbPrintCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbPrintCopy.Click
        ' Both calls run first so the total labels read below match what is currently typed in the
        ' textboxes.
        GetAdjustments()
        AdjustTotals()
        Dim NewRow As DataRow
        Dim Dte As New DataTable("TotTB")
        Dte.Columns.Add("ID", Type.GetType("System.Single"))
        Dte.Columns.Add("Nm")
        Dte.Columns.Add("ExpAdj", Type.GetType("System.Decimal"))
        Dte.Columns.Add("AvlAdj", Type.GetType("System.Decimal"))
        Dte.Columns.Add("CurAvl", Type.GetType("System.Decimal"))
        Dte.Columns.Add("Allot", Type.GetType("System.Decimal"))
        Dte.Columns.Add("Period")
        Dte.Columns.Add("Weekly", Type.GetType("System.Decimal"))

        NewRow = Dte.NewRow
        NewRow.Item("ID") = 1
        NewRow.Item("Nm") = dynlblTotal(0).Text

        ' The adjustment total labels are only read when their columns are shown; hidden columns
        ' print as zero.
        If ShowExpAdj = True Then NewRow.Item("ExpAdj") = CDec(dynlblTotExpAdj(0).Text) Else NewRow.Item("ExpAdj") = 0
        If ShowAllAdj = True Then NewRow.Item("AvlAdj") = CDec(dynlblTotAvlAdj(0).Text) Else NewRow.Item("AvlAdj") = 0

        ' An index equal to the expense row count addresses the label just past the last category.
        ' AdjustTotals writes the grand total there. For example, with five expense categories,
        ' labels 0 to 4 are rows and label 5 is the total.
        NewRow.Item("CurAvl") = CDec(dynlblCurAvl(CatDataSet.Tables("ExpTB").Rows.Count).Text)
        NewRow.Item("Allot") = CDec(dynlblExPerAlt(CatDataSet.Tables("ExpTB").Rows.Count).Text)
        NewRow.Item("Period") = "Monthly"
        NewRow.Item("Weekly") = CDec(dynlblExWkly(CatDataSet.Tables("ExpTB").Rows.Count).Text)
        Dte.Rows.Add(NewRow)

        NewRow = Dte.NewRow
        NewRow.Item("ID") = 2
        NewRow.Item("Nm") = dynlblTotal(1).Text
        NewRow.Item("ExpAdj") = 0
        If ShowAllAdj = True Then NewRow.Item("AvlAdj") = CDec(dynlblTotAvlAdj(1).Text) Else NewRow.Item("AvlAdj") = 0

        NewRow.Item("CurAvl") = 0
        ' The income row uses the label just past the last income category in the same way.
        NewRow.Item("Allot") = CDec(dynlblInPerAlt(CatDataSet.Tables("IncTB").Rows.Count).Text)
        NewRow.Item("Period") = "Monthly"
        NewRow.Item("Weekly") = CDec(dynlblInWkly(CatDataSet.Tables("IncTB").Rows.Count).Text)
        Dte.Rows.Add(NewRow)

        NewRow = Dte.NewRow
        NewRow.Item("ID") = 3
        NewRow.Item("Nm") = dynlblTotal(2).Text
        NewRow.Item("ExpAdj") = 0
        NewRow.Item("AvlAdj") = 0
        NewRow.Item("CurAvl") = CDec(dynlblUnbTot.Text)
        ' Row count plus one addresses a further label after the income total, which this code
        ' reads for the unbudgeted figures.
        NewRow.Item("Allot") = CDec(dynlblInPerAlt(CatDataSet.Tables("IncTB").Rows.Count + 1).Text)
        NewRow.Item("Period") = "Monthly"
        NewRow.Item("Weekly") = CDec(dynlblInWkly(CatDataSet.Tables("IncTB").Rows.Count + 1).Text)
        Dte.Rows.Add(NewRow)

        ' TotTB is in CatDataSet only while PrintableFormat is constructed and shown. Removing it
        ' afterwards matters because adding a second table named TotTB on the next print would
        ' raise a duplicate-name exception.
        CatDataSet.Tables.Add(Dte)
        Dim NewChild As New PrintableFormat("BudManager", CatDataSet)
        NewChild.MdiParent = Form.ActiveForm
        NewChild.Show()
        CatDataSet.Tables.Remove(Dte)

        ' Focus returns to the first visible adjustment textbox, if either adjustment column is
        ' shown.
        If ShowExpAdj = True Then
            dyntxbExpAdj(0).Focus()
        ElseIf ShowAllAdj = True Then
            dyntxbAvlAdj(0).Focus()
        End If
    End Sub

    ''' <summary>
    ''' Refresh is refused while any adjustment entry is invalid, so the rebuild cannot discard bad
    ''' input silently.
    ''' </summary>
    Private Sub tsbRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbRefresh.Click
        CancelAction = False
        CheckUnsavedAdj()
        If CancelAction = True Then
            MsgBox("Refresh aborted.  Invalid entries must be corrected", MsgBoxStyle.Critical, "Action cancelled")
            Exit Sub
        End If

        ' Existing dynamic controls are removed before Refresh_BudgetManager rebuilds the window.
        RemoveDynamicControls()
        Refresh_BudgetManager()
    End Sub

    Private Sub tsbSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSave.Click
        CancelAction = False
        ' SaveAdjustments signals failure through CancelAction; only a successful save leads to
        ' the rebuild.
        SaveAdjustments()
        If CancelAction = True Then
            Exit Sub
        End If

        RemoveDynamicControls()
        Refresh_BudgetManager()
    End Sub

    Private Sub tsbHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbHelp.Click
        ' Opens the user manual at the chapter on managing budget categories.
        Dim NewChild As New HelpView("UserManual", "7. Managing Budget Categories")
        NewChild.MdiParent = Form.ActiveForm
        NewChild.Show()
    End Sub

#End Region

#Region "New Category Menu"
    ''' <summary>
    ''' Creates a new category whose type follows the tab currently showing.
    ''' </summary>
    Private Sub tmuNewCat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmuNewCat.Click
        ' Get any adjustments and allotment changes and save or cancel
        CancelAction = False
        CheckUnsavedAdj()
        If CancelAction = True Then
            MsgBox("Action aborted.  Invalid entries must be corrected", MsgBoxStyle.Critical, "Action cancelled")
            Exit Sub
        End If

        ' What type of category will be created
        Dim TypOfCat As String
        ' The Income tab means an income category; any other tab means an expense category.
        If tabMain.SelectedTab Is tabIncome Then
            TypOfCat = "Income"
        Else
            TypOfCat = "Expense"
        End If

        ' Create a dialog box to get the new information and validate by trigger
        Dim NewFrm As New CategNew
        ' GetInput must be called before ShowDialog so the dialog knows which type it is creating.
        NewFrm.GetInput(TypOfCat)
        NewFrm.ShowDialog()

        If NewFrm.DialogResult = Windows.Forms.DialogResult.OK Then
            ' Dialog box closed properly, complete action
            RemoveDynamicControls()
            Refresh_BudgetManager()
            ' After the rebuild, only income reselects its tab; for expenses the tab stays
            ' wherever Refresh_BudgetManager leaves it.
            If TypOfCat = "Income" Then
                tabMain.SelectedTab = tabIncome
            End If

        Else
            ClearAndFocus()
        End If
    End Sub
#End Region

#Region "Edit Menu"

    ''' <summary>
    ''' Renames the selected category; the selection is resolved first, then ChangeCat checks for
    ''' unsaved entries.
    ''' </summary>
    Private Sub tmuChangeCat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmuChangeCat.Click
        ' Check to see if there is a selected item
        CancelAction = False
        FindSelected()
        If CancelAction = True Then
            ClearAndFocus()
            Exit Sub
        End If

        ChangeCat("Name")
    End Sub

    ''' <summary>
    ''' Shared by the Edit menu and the label double-click handlers. It relies on SelectedCat having
    ''' been set by the caller. Target names the field the CategChange dialog edits: "Name", "Note",
    ''' "Allotment" or "Period" in this code.
    ''' </summary>
    Private Sub ChangeCat(ByVal Target As String)
        CancelAction = False
        CheckUnsavedAdj()
        If CancelAction = True Then
            MsgBox("Action aborted.  Invalid entries must be corrected", MsgBoxStyle.Critical, "Action cancelled")
            Exit Sub
        End If

        Dim NewFrm As New CategChange
        NewFrm.GetInput(SelectedCat, Target)
        NewFrm.ShowDialog()

        If NewFrm.DialogResult = Windows.Forms.DialogResult.OK Then
            RemoveDynamicControls()
            Refresh_BudgetManager()
        Else
            ClearAndFocus()
        End If
    End Sub

    ''' <summary>
    ''' Opens the sort dialog for the category type of the current tab, then rebuilds on OK.
    ''' </summary>
    Private Sub tmuSortCat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmuSortCat.Click
        CancelAction = False
        CheckUnsavedAdj()
        If CancelAction = True Then
            MsgBox("Action aborted.  Invalid entries must be corrected", MsgBoxStyle.Critical, "Action cancelled")
            Exit Sub
        End If

        Dim NewFrm As CategorySort
        Dim TypOfCat As String

        ' Get input then call correct sort form
        If tabMain.SelectedTab Is tabIncome Then
            TypOfCat = "Income"
        Else
            TypOfCat = "Expense"
        End If
        ' CategorySort receives the type in its constructor, unlike CategNew, which uses GetInput.
        NewFrm = New CategorySort(TypOfCat)
        NewFrm.ShowDialog()

        If NewFrm.DialogResult = Windows.Forms.DialogResult.OK Then
            ' Dialog box closed properly, complete action
            RemoveDynamicControls()
            Refresh_BudgetManager()

            If TypOfCat = "Income" Then
                tabMain.SelectedTab = tabIncome
            End If
        Else
            ClearAndFocus()
        End If

    End Sub

    ''' <summary>
    ''' Deletes or archives the selected category after checking for unsaved entries, the preferred
    ''' flag and the minimum category counts.
    ''' </summary>
    Private Sub tmuDeleteCat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmuDeleteCat.Click
        ' Check for unsaved adjustments, cancel if found prior to deleting item
        CancelAction = False
        CheckUnsavedAdj()
        If CancelAction = True Then
            MsgBox("Action aborted.  Invalid entries must be corrected", MsgBoxStyle.Critical, "Action cancelled")
            Exit Sub
        End If

        ' Get user selected budget
        CancelAction = False
        ' CancelAction is reset again because CheckUnsavedAdj above may have left it set.
        FindSelected()
        If CancelAction = True Then
            ClearAndFocus()
            Exit Sub
        End If


        ' IsPreferred is read after FindSelected; a preferred category is refused before any
        ' dialog opens.
        If IsPreferred = True Then
            MsgBox("Preferred categories cannot be deleted." & vbCr & vbCr &
                   "First define another category as preferred, " & vbCr &
                   "then delete this category.", MsgBoxStyle.OkOnly, "Invalid Request")
            ClearAndFocus()
            Exit Sub
        End If

        ' Deletion needs at least 3 expense rows, so 2 remain, or at least 2 income rows, so 1
        ' remains. For example, with exactly 2 expense categories the count is 2, which is less
        ' than 3, so deletion is refused.
        If (SelCatType = "Expense" And CatDataSet.Tables("ExpTB").Rows.Count < 3) Then
            ' Prevent deletion if number of categories is too few.  Should have Preferred cat, consumers have Unbudgeted Cat
            MsgBox("You must have at least 2 expense categories.", MsgBoxStyle.Exclamation, "Invalid operation")
            ClearAndFocus()
            Exit Sub
        ElseIf (SelCatType = "Income" And CatDataSet.Tables("IncTB").Rows.Count < 2) Then
            ' Prevent deletion if number of categories is too few.  Should have Preferred cat, consumers have Unbudgeted Cat
            MsgBox("You must have at least 1 income category.", MsgBoxStyle.Exclamation, "Invalid operation")
            ClearAndFocus()
            Exit Sub
        End If

        ' Create dialog box and obtain data for new category
        Dim NewFrm As New DelOrArchCat(SelectedCName, SelectedCat, SelCatType)
        NewFrm.ShowDialog()

        ' Only Cancel aborts; any other dialog result goes on to archive or delete.
        If NewFrm.DialogResult = Windows.Forms.DialogResult.Cancel Then
            ClearAndFocus()
            Exit Sub
        End If

        ' If dialog box closes properly, determine if delete or archive required
        Dim Cmmd As OleDbCommand
        ' Archiving keeps the category row and its links, flags it, and stamps Modified with
        ' today's date.
        If NewFrm.ArchiveCat = True Then
            ' Archive old category, leave in existing transactions
            Cmmd = New OleDbCommand("UPDATE Categories Set IsArchived = @Arch, Modified = @Modified WHERE CatInc_ID = @CatIncID", pblConnectionObject)
            Cmmd.Parameters.AddWithValue("@Arch", True).OleDbType = OleDbType.Boolean
            Cmmd.Parameters.AddWithValue("@Modified", Today).OleDbType = OleDbType.Date
            Cmmd.Parameters.AddWithValue("@CatIncID", SelectedCat).OleDbType = OleDbType.Integer
            pblConnectionObject.Open()
            Try
                Cmmd.ExecuteNonQuery()
            Finally
                pblConnectionObject.Close()
            End Try

        Else

            ' Delete old category and switch any transactions to new replacement category
            pblConnectionObject.Open()
            ' Reassigning transaction links, reassigning allotments and deleting the category run
            ' in one transaction. References are moved to ReplCat before the delete. Any failure
            ' rolls back all three steps and rethrows, so the rebuild below is skipped. Finally
            ' closes the connection either way.
            Dim Trans As OleDbTransaction = pblConnectionObject.BeginTransaction()
            Try
                Dim CmmdT As OleDbCommand = New OleDbCommand("UPDATE Trans_Category Set CatInc_ID = @ReplCat WHERE CatInc_ID = @CatIncID", pblConnectionObject, Trans)
                CmmdT.Parameters.AddWithValue("@ReplCat", NewFrm.ReplCat).OleDbType = OleDbType.Integer
                CmmdT.Parameters.AddWithValue("@CatIncID", SelectedCat).OleDbType = OleDbType.Integer
                CmmdT.ExecuteNonQuery()

                ' Replace existing section allotments with new category
                Dim CmmdA As OleDbCommand = New OleDbCommand("UPDATE Allotments Set CatInc_ID = @ReplCat WHERE CatInc_ID = @CatIncID", pblConnectionObject, Trans)
                CmmdA.Parameters.AddWithValue("@ReplCat", NewFrm.ReplCat).OleDbType = OleDbType.Integer
                CmmdA.Parameters.AddWithValue("@CatIncID", SelectedCat).OleDbType = OleDbType.Integer
                CmmdA.ExecuteNonQuery()

                ' Delete existing category
                Dim Cmmd1 As OleDbCommand = New OleDbCommand("DELETE FROM Categories WHERE CatInc_ID = @CatIncID", pblConnectionObject, Trans)
                Cmmd1.Parameters.AddWithValue("@CatIncID", SelectedCat).OleDbType = OleDbType.Integer
                Cmmd1.ExecuteNonQuery()
                Trans.Commit()
            Catch
                Trans.Rollback()
                Throw
            Finally
                pblConnectionObject.Close()
            End Try

        End If

        ' Both the archive path and the delete path end by rebuilding the window from the
        ' database.
        RemoveDynamicControls()
        Refresh_BudgetManager()

    End Sub

#End Region

#End Region

    '**************************** Left Click To Select ****************************
#Region "Left Click to Select"

    ''' <summary>
    ''' Attached at run time to each expense available-amount label. It finds the row by matching
    ''' the sender against dynlblCurAvl by reference, so label index i is the ExpTB row index.
    ''' </summary>
    Private Sub ExpCat_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        SelectedCat = 0
        SelCatType = "Expense"
        For i = 0 To CatDataSet.Tables("ExpTB").Rows.Count - 1
            If dynlblCurAvl(i) Is CType(sender, Label) Then
                SelectedCat = CInt(CatDataSet.Tables("ExpTB").Rows(i).Item("ID"))
                ' Remove(0, 3) drops the first three characters of the radio button text to get
                ' the category name.
                SelectedCName = dynrbtExCat(i).Text.Remove(0, 3)
            End If
        Next

        ' SelectedCat is an integer, so comparing with Nothing means comparing with 0; when no
        ' label matched, nothing opens.
        If SelectedCat <> Nothing Then
            ClearAndFocus()
            Dim NewChild As New CategoryLedger()
            NewChild.GetInput(SelectedCName, SelectedCat, SelCatType)
            NewChild.MdiParent = Form.ActiveForm
            NewChild.Show()
        End If
    End Sub

    ''' <summary>
    ''' Opens ChangeCat on the note field for the category whose note label was double-clicked. The
    ''' current tab decides whether income or expense labels are searched.
    ''' </summary>
    Private Sub CatNote_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        SelectedCat = 0
        If tabMain.SelectedTab Is tabIncome Then
            SelCatType = "Income"
            For i = 0 To CatDataSet.Tables("IncTB").Rows.Count - 1
                If dynlblInNote(i) Is CType(sender, Label) Then
                    SelectedCat = CInt(CatDataSet.Tables("IncTB").Rows(i).Item("ID"))
                    SelectedCName = dynrbtInCat(i).Text.Remove(0, 3)
                End If
            Next

        Else
            SelCatType = "Expense"
            For i = 0 To CatDataSet.Tables("ExpTB").Rows.Count - 1
                If dynlblExNote(i) Is CType(sender, Label) Then
                    SelectedCat = CInt(CatDataSet.Tables("ExpTB").Rows(i).Item("ID"))
                    SelectedCName = dynrbtExCat(i).Text.Remove(0, 3)
                End If
            Next
        End If
        ChangeCat("Note")

    End Sub

    ''' <summary>
    ''' Same lookup as the note handler, matching against the allotment labels, then edits the
    ''' allotment.
    ''' </summary>
    Private Sub CatAllotment_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        SelectedCat = 0
        If tabMain.SelectedTab Is tabIncome Then
            SelCatType = "Income"
            For i = 0 To CatDataSet.Tables("IncTB").Rows.Count - 1
                If dynlblInPerAlt(i) Is CType(sender, Label) Then
                    SelectedCat = CInt(CatDataSet.Tables("IncTB").Rows(i).Item("ID"))
                    SelectedCName = dynrbtInCat(i).Text.Remove(0, 3)
                End If
            Next

        Else
            SelCatType = "Expense"
            For i = 0 To CatDataSet.Tables("ExpTB").Rows.Count - 1
                If dynlblExPerAlt(i) Is CType(sender, Label) Then
                    SelectedCat = CInt(CatDataSet.Tables("ExpTB").Rows(i).Item("ID"))
                    SelectedCName = dynrbtExCat(i).Text.Remove(0, 3)
                End If
            Next
        End If
        ChangeCat("Allotment")

    End Sub

    ''' <summary>
    ''' Same lookup, matching against the period labels, then edits the period.
    ''' </summary>
    Private Sub CatPeriod_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Find index of selected row
        SelectedCat = 0
        If tabMain.SelectedTab Is tabIncome Then
            SelCatType = "Income"
            For i = 0 To CatDataSet.Tables("IncTB").Rows.Count - 1
                If dynlblInPer(i) Is CType(sender, Label) Then
                    SelectedCat = CInt(CatDataSet.Tables("IncTB").Rows(i).Item("ID"))
                    SelectedCName = dynrbtInCat(i).Text.Remove(0, 3)
                End If
            Next

        Else
            SelCatType = "Expense"
            For i = 0 To CatDataSet.Tables("ExpTB").Rows.Count - 1
                If dynlblExPer(i) Is CType(sender, Label) Then
                    SelectedCat = CInt(CatDataSet.Tables("ExpTB").Rows(i).Item("ID"))
                    SelectedCName = dynrbtExCat(i).Text.Remove(0, 3)
                End If
            Next
        End If
        ChangeCat("Period")
    End Sub

#End Region

    '************************* Executed After Leaving Textbox *************************
#Region "Executed After Leaving Textbox"

    ''' <summary>
    ''' Runs when a dynamic adjustment textbox loses focus. The order matters: entries are stored
    ''' before totals are recomputed from the stored values.
    ''' </summary>
    Private Sub LeavingField(ByVal sender As Object, ByVal e As System.EventArgs)
        ' brings changes into dataset, fixes blanks, makes sure all entries are numeric
        GetAdjustments()

        ' Update totals for adjustments, income allocation, and current available
        AdjustTotals()

    End Sub

    ''' <summary>
    ''' Attached to the adjustment textboxes so that entering one selects its whole contents.
    ''' </summary>
    Private Sub FocusCell(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Select all values when field is activated.  Allows updating by typing.
        Dim CurCell As TextBox = CType(sender, TextBox)
        CurCell.SelectAll()
    End Sub

    ''' <summary>
    ''' Copies each visible adjustment textbox into its row. Empty text stores 0. Numeric text
    ''' stores its Decimal value. A single space is cleared to empty and stores 0 with no message.
    ''' Any other text shows a message, focuses that box, sets CancelAction and stores 0. For
    ''' example, "12.5" stores 12.5 and "abc" stores 0 and cancels. Columns that are hidden are not
    ''' read, and CancelAction is never cleared here.
    ''' </summary>
    Private Sub GetAdjustments()
        ' Get values from textboxes and store in memory table
        Dim NumTest, Msg As String
        For i = 0 To CatDataSet.Tables("ExpTB").Rows.Count - 1
            With CatDataSet.Tables("ExpTB").Rows(i)
                Msg = "All values must be numeric.  There is a non-numeric value in the " & .Item("Nm") & " row."
                If ShowExpAdj = True Then
                    NumTest = dyntxbExpAdj(i).Text
                    If NumTest <> "" Then
                        If IsNumeric(NumTest) Then
                            .Item("ExpAdj") = CDec(dyntxbExpAdj(i).Text)
                        Else
                            If dyntxbExpAdj(i).Text = " " Then
                                dyntxbExpAdj(i).Text = ""
                            Else
                                MsgBox(Msg, MsgBoxStyle.OkOnly, "Non-numeric entry")
                                dyntxbExpAdj(i).Focus()
                                CancelAction = True
                            End If
                            .Item("ExpAdj") = 0
                        End If
                    Else
                        .Item("ExpAdj") = 0
                    End If
                End If
                If ShowAllAdj = True Then
                    NumTest = dyntxbAvlAdj(i).Text
                    If NumTest <> "" Then
                        If IsNumeric(NumTest) Then
                            .Item("AvlAdj") = CDec(dyntxbAvlAdj(i).Text)
                        Else
                            If dyntxbAvlAdj(i).Text = " " Then
                                dyntxbAvlAdj(i).Text = ""
                            Else
                                MsgBox(Msg, MsgBoxStyle.OkOnly, "Non-numeric entry")
                                dyntxbAvlAdj(i).Focus()
                                CancelAction = True
                            End If
                            .Item("AvlAdj") = 0
                        End If
                    Else
                        .Item("AvlAdj") = 0
                    End If
                End If
            End With
        Next

        For i = 0 To CatDataSet.Tables("IncTB").Rows.Count - 1
            With CatDataSet.Tables("IncTB").Rows(i)
                Msg = "All values must be numeric.  There is a non-numeric value in the " & .Item("Nm") & " row."
                ' Income rows have only the AllAdj column, and it is governed by the same
                ' ShowAllAdj flag as the expense AvlAdj column.
                If ShowAllAdj = True Then
                    NumTest = dyntxbAllAdj(i).Text
                    If NumTest <> "" Then
                        If IsNumeric(NumTest) Then
                            .Item("AllAdj") = CDec(dyntxbAllAdj(i).Text)
                        Else
                            If dyntxbAllAdj(i).Text = " " Then
                                dyntxbAllAdj(i).Text = ""
                            Else
                                MsgBox(Msg, MsgBoxStyle.OkOnly, "Non-numeric entry")
                                dyntxbAllAdj(i).Focus()
                                CancelAction = True
                            End If
                            .Item("AllAdj") = 0
                        End If
                    Else
                        .Item("AllAdj") = 0
                    End If
                End If
            End With
        Next
    End Sub

    ''' <summary>
    ''' Recomputes each expense row's displayed available amount and the totals from the stored row
    ''' values, then the unbudgeted income figure.
    ''' </summary>
    Private Sub AdjustTotals()
        Dim Idx As Integer
        Dim AdjustedAvl As Decimal
        Dim CAv As Decimal = 0
        Dim ExAdjTot As Decimal = 0
        Dim AvAdjTot As Decimal = 0
        Dim AdjustedInc As Decimal = 0
        Dim AvlInc As Decimal = 0

        ' Adjusted available is Cur Avl + Avl Adj - Exp Adj
        For Idx = 0 To CatDataSet.Tables("ExpTB").Rows.Count - 1
            With CatDataSet.Tables("ExpTB").Rows(Idx)
                ' For example, CurAvl 100, AvlAdj 20 and ExpAdj 30 give 90.
                AdjustedAvl = .Item("CurAvl") + .Item("AvlAdj") - .Item("ExpAdj")
                dynlblCurAvl(Idx).Text = Format(AdjustedAvl, "n")
                ' The −0.005 threshold colours red only amounts that display as at least −0.01
                ' with two decimals.
                If AdjustedAvl <= -0.005 Then
                    dynlblCurAvl(Idx).ForeColor = System.Drawing.Color.Red
                Else
                    dynlblCurAvl(Idx).ForeColor = Color.Black
                End If
                CAv = CAv + AdjustedAvl
            End With
        Next
        ' Compute SUM over an empty table returns DBNull, which CDec cannot convert, hence the
        ' row-count guard.
        If CatDataSet.Tables("ExpTB").Rows.Count > 0 Then
            ExAdjTot = CDec(CatDataSet.Tables("ExpTB").Compute("SUM(ExpAdj)", "ID > 0"))
            AvAdjTot = CDec(CatDataSet.Tables("ExpTB").Compute("SUM(AvlAdj)", "ID > 0"))
        Else
            ExAdjTot = 0
            AvAdjTot = 0
        End If

        If ShowExpAdj = True Then dynlblTotExpAdj(0).Text = Format(ExAdjTot, "c")
        If ShowAllAdj = True Then dynlblTotAvlAdj(0).Text = Format(AvAdjTot, "c")
        ' After the For loop, Idx equals the expense row count, or 0 for an empty table, so this
        ' addresses the total label just past the last category.
        dynlblCurAvl(Idx).Text = Format(CAv, "c")
        If CAv <= -0.005 Then
            dynlblCurAvl(Idx).ForeColor = System.Drawing.Color.Red
        Else
            dynlblCurAvl(Idx).ForeColor = Color.Black
        End If

        For Idx = 0 To CatDataSet.Tables("IncTB").Rows.Count - 1
            ' Sums the stored AllAdj values across all income rows.
            AdjustedInc = AdjustedInc + CatDataSet.Tables("IncTB").Rows(Idx).Item("AllAdj")
        Next
        If ShowAllAdj = True Then dynlblTotAvlAdj(1).Text = Format(AdjustedInc, "c")

        ' For example, UnbudgetedIncome 500, income adjustments 100 and expense available
        ' adjustments 650 give −50, which is shown in red with the warning tooltip.
        AvlInc = UnbudgetedIncome + AdjustedInc - AvAdjTot
        dynlblUnbTot.Text = Format(AvlInc, "c")
        ' Removing the handler before the conditional AddHandler keeps at most one NegUnbIncome
        ' subscription across repeated recalculations. Removal with a new delegate works because
        ' delegates for the same method and target compare equal.
        RemoveHandler dynlblUnbTot.Click, New EventHandler(AddressOf NegUnbIncome)
        If AvlInc <= -0.005 Then
            dynlblUnbTot.ForeColor = System.Drawing.Color.Red
            Tips.SetToolTip(dynlblUnbTot, "WARNING - NEGATIVE! Click on value for more info.")
            AddHandler dynlblUnbTot.Click, New EventHandler(AddressOf NegUnbIncome)
        Else
            dynlblUnbTot.ForeColor = Color.Black
            Tips.SetToolTip(dynlblUnbTot, "Income that has been allocated for budgeting" & vbCr &
                "but has not yet been assigned to any expense category")
        End If


    End Sub

#End Region


End Class
