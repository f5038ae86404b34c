' Handles the adjustment columns, scrolling and floating notes of the budget manager form, where
' category rows are built as dynamic control arrays indexed by the row number of the ExpTB and
' IncTB tables in CatDataSet. Typed adjustments are posted to the database by SaveAdjustments, and
' CheckUnsavedAdj offers that save before any column is shown or hidden. The column buttons tear
' down the dynamic controls, shift the header layout, flip ShowExpAdj or ShowAllAdj and rebuild
' the form in that order. Scrolling works by moving the inner panels against fixed outer panels,
' and the vertical and horizontal scroll bars' Value must stay equal to the offset those panels
' have been moved. Many routines report failure or a user's cancel through the shared CancelAction
' flag rather than a return value.
Partial Public Class BudgetManager
    Inherits System.Windows.Forms.Form

    Private Sub SaveAdjustments()
        'Introduced in version 1.4.0415.29127
        'Get adjustments is in Retrieve_Adjustments
        'Adjust Totals is in 3DBudgetOtherRoutines
        'Post adjustments here, then the MainForm UpdateBalances routine and
        'then RefreshBudgetManager() create a fresh set of controls based
        'on the updated database info.

        'Prevents the user from saving with and incorrect date.
        Call GetAdjustments()
        Call AdjustTotals()

        ' Checked after both calls so either one can stop the save; CancelAction is not cleared
        ' here, so callers must reset it before calling.
        If CancelAction Then
            MsgBox("Adjustments not saved", MsgBoxStyle.Critical, "Action cancelled")
            Exit Sub
        End If

        Dim iRow As Integer
        Dim aExp As DataRow
        Dim lNewTrID As Integer
        Dim lTrAc As Integer
        Dim lTrCat As Integer

        ' Each expense row may carry two adjustments: ExpAdj is posted as a real transaction,
        ' while AvlAdj only changes the category's allotment.
        For iRow = 0 To CatDataSet.Tables("ExpTB").Rows.Count - 1
            aExp = CatDataSet.Tables("ExpTB").Rows(iRow)

            ' Zero means nothing was entered for this row, so no transaction and no IDs are
            ' created.
            If aExp("ExpAdj") <> 0 Then
                ' Three separate IDs are taken because one adjustment writes three linked records:
                ' the transaction header plus its account line and its category line.
                lNewTrID = GetNewID("Transactions")
                lTrAc = GetNewID("Trans_Account")
                lTrCat = GetNewID("Trans_Category")
                'Post the adjustments.
                'the "" in the following statements is used to retain the ReconBal properly
                PostTr(lNewTrID, "Expense", Today, "Adjustment for: " & aExp("Nm"), "")
                ' The cash account gets the negated amount and the category gets the amount
                ' itself, so the two lines balance; for example an ExpAdj of 25 posts -25 to cash
                ' and +25 to the category.
                PostAc(lTrAc, lNewTrID, PublicVariables.pblCashActID, aExp("ExpAdj") * -1, "", False, 1)
                PostCat(lTrCat, lNewTrID, aExp("ID"), aExp("ExpAdj"))
            End If

            If aExp("AvlAdj") <> 0 Then
                ' Allotment changes carry no account side, so a single call per row is enough.
                PostAllotment(aExp("ID"), Today, aExp("AvlAdj"), 1)
            End If
            aExp = Nothing
        Next
        For iRow = 0 To CatDataSet.Tables("IncTB").Rows.Count - 1
            Dim incCat As DataRow
            incCat = CatDataSet.Tables("IncTB").Rows(iRow)

            ' Income categories only have an allotment adjustment, so there is no transaction
            ' posting in this loop.
            If incCat("AllAdj") <> 0 Then
                PostAllotment(incCat("ID"), Today, incCat("AllAdj"), 1)
            End If
            incCat = Nothing
        Next

        ' The -0.005 threshold ignores rounding residue below half a cent, and ShowedUnbIncWarning
        ' keeps the warning from appearing again after it has been shown once.
        If CDec(dynlblUnbTot.Text) <= -0.005 And Not ShowedUnbIncWarning Then NegUnbIncome(Nothing, Nothing) : ShowedUnbIncWarning = True
        ' Balances are refreshed only after every row has been posted.
        MainScreen.UpdateBalances()

    End Sub
    ''' <summary>
    ''' Returns nothing; sets CancelAction when the user cancels, so callers must clear the flag
    ''' first and test it afterwards.
    ''' </summary>
    Private Sub CheckUnsavedAdj()
        'New sub introduced for 1.3.0401.23099
        Dim iRow As Integer
        Dim SavChanges As Boolean = False
        ' Text boxes are matched to rows by index, and only the arrays for columns currently shown
        ' are read; any non-empty box counts as an unsaved change.
        For iRow = 0 To CatDataSet.Tables("ExpTB").Rows.Count - 1
            If ShowExpAdj Then
                ' Exit For leaves only the expense loop, so the income loop still runs, but it can
                ' only set the same flag again.
                If dyntxbExpAdj(iRow).Text <> "" Then SavChanges = True : Exit For
            End If
            If ShowAllAdj Then
                If dyntxbAvlAdj(iRow).Text <> "" Then SavChanges = True : Exit For
            End If
        Next
        For iRow = 0 To CatDataSet.Tables("IncTB").Rows.Count - 1
            If ShowAllAdj Then
                If dyntxbAllAdj(iRow).Text <> "" Then SavChanges = True : Exit For
            End If
        Next

        ' Choosing No discards the typed values, because callers go on to remove and rebuild the
        ' controls.
        If SavChanges Then
            Select Case MsgBox("Adjustments have not been saved.  Save adjustments?", MsgBoxStyle.YesNoCancel, "Save changes")
                Case MsgBoxResult.Yes
                    ' SaveAdjustments can itself set CancelAction, which the caller then sees just
                    ' as if Cancel had been chosen.
                    SaveAdjustments()
                Case MsgBoxResult.No
                    'Do nothing
                Case MsgBoxResult.Cancel
                    CancelAction = True
                    Exit Sub
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Sets SelectedCat, SelCatType, IsPreferred and SelectedCName from whichever radio button is
    ''' checked across both tabs; exactly one may be checked, otherwise CancelAction is set.
    ''' </summary>
    Private Sub FindSelected()
        Dim iRow As Integer
        Dim SaveCount As Integer = 0

        ' Cleared first so a failed search never leaves the previous category selected.
        SelectedCat = 0
        SelCatType = ""

        ' If more than one button is checked, the last one scanned wins the fields, but the count
        ' then rejects the result anyway.
        For iRow = 0 To CatDataSet.Tables("ExpTB").Rows.Count - 1
            If dynrbtExCat(iRow).Checked = True Then
                SaveCount += 1
                SelectedCat = CatDataSet.Tables("ExpTB").Rows(iRow)("ID")
                SelCatType = "Expense"
                IsPreferred = CatDataSet.Tables("ExpTB").Rows(iRow)("Pref")
                ' The first three characters of the button text are dropped, and the rest is kept
                ' as the category name.
                SelectedCName = dynrbtExCat(iRow).Text.Remove(0, 3)
            End If
        Next
        For iRow = 0 To CatDataSet.Tables("IncTB").Rows.Count - 1
            If dynrbtInCat(iRow).Checked = True Then
                SaveCount += 1
                SelectedCat = CatDataSet.Tables("IncTB").Rows(iRow)("ID")
                SelCatType = "Income"
                IsPreferred = CatDataSet.Tables("IncTB").Rows(iRow)("Pref")
                SelectedCName = dynrbtInCat(iRow).Text.Remove(0, 3)
            End If
        Next

        ' With more than one checked, every button on both tabs is cleared so the user starts
        ' again from an empty selection.
        If SaveCount > 1 Then
            MsgBox("Too many categories selected." & vbLf & "Select only one category.", , "Invalid Request")
            ClearExpenseButtons(Nothing, Nothing)
            ClearIncomeButtons(Nothing, Nothing)
            CancelAction = True
            Exit Sub
        ElseIf SaveCount < 1 Then
            MsgBox("No category selected." & vbLf & "Click radio button to select a category.", , "Invalid Request")
            CancelAction = True
            Exit Sub
        End If
    End Sub
    Private Sub ClearAndFocus()
        'Intended to be used to clear buttons and focus first field after posting
        ClearExpenseButtons(Nothing, Nothing)
        ClearIncomeButtons(Nothing, Nothing)
        'Put the focus in the proper place
        'this is a kluge since I can use this by itself at this location
        'but it seems to work.
        If tabMain.SelectedTab Is tabExpense Then
            If ShowExpAdj Then
                dyntxbExpAdj(0).Focus()
            ElseIf ShowAllAdj Then
                dyntxbAvlAdj(0).Focus()
            End If
        Else
            If ShowAllAdj Then
                dyntxbAllAdj(0).Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Has an event handler signature so it can be wired to controls, and it is also called
    ''' directly with Nothing.
    ''' </summary>
    Private Sub ClearExpenseButtons(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim iRow As Integer
        For iRow = 0 To CatDataSet.Tables("ExpTB").Rows.Count - 1
            dynrbtExCat(iRow).Checked = False
        Next
    End Sub
    Private Sub ClearIncomeButtons(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim iRow As Integer
        For iRow = 0 To CatDataSet.Tables("IncTB").Rows.Count - 1
            dynrbtInCat(iRow).Checked = False
        Next
    End Sub
    ''' <summary>
    ''' Has an event handler signature but is called directly from SaveAdjustments with Nothing
    ''' arguments.
    ''' </summary>
    Private Sub NegUnbIncome(ByVal sender As Object, ByVal e As System.EventArgs)
        Const cstrExp_U1 As String = "Warning!!" & vbCr
        Const cstrExp_U2 As String = "Unbudgeted Income should not be negative.  " & _
        "This means that you have allocated more for spending in expense categories than " & _
        "you have allocated as income.  This will cause Free Assets to be misleading during Reconciliation." & vbCr & vbCr
        Const cstrExp_U3 As String = "You should correct this immediately by reducing your expense allocations " & _
        "until you are able to allocate more income.  In other words, reduce the " & _
        "Currently Available amount for expense categories by entering negative Allocation Adjustments."

        MsgBox(cstrExp_U1 & cstrExp_U2 & cstrExp_U3, MsgBoxStyle.Exclamation, "Negative Unbudgeted Income")
    End Sub
    ''' <summary>
    ''' Handles arrow, Enter and F8 keys for adjustment text boxes; the tab order is read as pairs,
    ''' with an even TabIndex for the left box and an odd one for the right box.
    ''' </summary>
    Private Sub KeyOps(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        'Used to perform special functions through "hotkeys"
        Dim txController As TextBox = CType(sender, TextBox)

        Select Case e.KeyCode
            Case Keys.Enter
                ' GetNextControl follows tab order, so one step lands on the partner box in the
                ' same row; skipping it below moves the focus down a whole row, for example from
                ' 104 past 105 to 106.
                Me.GetNextControl(txController, True).Focus()
                If Me.ActiveControl.TabIndex = txController.TabIndex + 1 Then
                    'Prevent the tabbing into the text boxes
                    Me.GetNextControl(Me.ActiveControl, True).Focus()
                End If
                ' Controls with a TabIndex below 100 are outside the data grid, so the focus goes
                ' back to the original box rather than leaving the grid.
                If Me.ActiveControl.TabIndex < 100 Then
                    txController.Focus()
                End If
            Case Keys.Down
                Me.GetNextControl(txController, True).Focus()
                If Me.ActiveControl.TabIndex = txController.TabIndex + 1 Then
                    'Prevent the tabbing into the text boxes
                    Me.GetNextControl(Me.ActiveControl, True).Focus()
                End If
                If Me.ActiveControl.TabIndex < 100 Then
                    txController.Focus()
                End If
            Case Keys.Up
                'don't want to skip order tabs for up and left
                Me.GetNextControl(txController, False).Focus()
                If Me.ActiveControl.TabIndex = txController.TabIndex - 1 Then
                    'Prevent the tabbing into the text boxes
                    Me.GetNextControl(Me.ActiveControl, False).Focus()
                End If
                If Me.ActiveControl.TabIndex < 100 Then
                    txController.Focus()
                End If
            Case Keys.Right
                ' Right only acts from an even TabIndex, the left box of a pair, and only when the
                ' box is empty, so the arrow keys still move the caret inside typed text.
                If txController.TabIndex / 2 = Math.Round(txController.TabIndex / 2) And txController.Text = "" Then
                    Me.GetNextControl(txController, True).Focus()
                    ' Anything beyond the next index means the partner box was skipped, so the
                    ' move is undone.
                    If Me.ActiveControl.TabIndex > txController.TabIndex + 1 Then
                        txController.Focus()
                    End If
                    If Me.ActiveControl.TabIndex < 100 Then
                        txController.Focus()
                    End If
                End If
            Case Keys.Left
                ' Left is the mirror case: it only acts from an odd TabIndex, the right box, and
                ' only when the box is empty.
                If txController.TabIndex / 2 <> Math.Round(txController.TabIndex / 2) And txController.Text = "" Then
                    'don't want to skip order tabs for up and left
                    Me.GetNextControl(txController, False).Focus()
                    If Me.ActiveControl.TabIndex < txController.TabIndex - 1 Then
                        txController.Focus()
                    End If
                    If Me.ActiveControl.TabIndex < 100 Then
                        txController.Focus()
                    End If
                End If
            Case Keys.F8
                Dim NewCalc As New Calculator
                NewCalc.ShowDialog()
                ' The box is filled only when the calculator dialog returns OK; the "n" format
                ' inserts group separators and decimals.
                If NewCalc.DialogResult = DialogResult.OK Then
                    txController.Text = Format(NewCalc.AcceptedVal, "n")
                End If
                NewCalc.Dispose()
                txController.Focus()
        End Select

    End Sub
    ''' <summary>
    ''' Scrolls so the control that just got focus is fully visible; the visible pane size is the
    ''' main panel minus the header, the totals and the other scroll bar.
    ''' </summary>
    Private Sub ScrollToControl(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim dChange As Integer
        'Get the pane size for expense panel
        Dim dExpPaneTall As Single = pnlExpCatMain.Height - pnlExpCatHeader.Height - pnlExpCatTotals.Height - HScrollExp.Height
        Dim dExpPaneWide As Single = pnlExpCatMain.Width - pnlExpCat.Width - VScrollExp.Width
        Dim dIncPaneTall As Single = pnlIncCatMain.Height - pnlIncCatHeader.Height - pnlIncCatTotals.Height - HScrollInc.Height


        Dim FocusedCtl As Control = CType(sender, Control)

        ' Only controls inside a data panel scroll vertically; the panel decides which vertical
        ' bar is used.
        If FocusedCtl.Parent Is pnlExpCatData Then
            'Determine how much to move in the specified dimension
            If FocusedCtl.Location.Y + FocusedCtl.Height > dExpPaneTall + VScrollExp.Value Then
                'Determine the vertical change
                dChange = FocusedCtl.Location.Y + FocusedCtl.Height + 1 - dExpPaneTall - VScrollExp.Value
                ' The offset is scroll position plus pane height; for example with a pane of 200,
                ' Value 0 and a box at Y 190 with height 20, dChange is 210 + 1 - 200 = 11.
                DoVScrollExp(dChange)
                ' The bar is moved by hand after the panels move, so Value keeps matching how far
                ' the panels have been shifted.
                VScrollExp.Value = VScrollExp.Value + dChange
            ElseIf FocusedCtl.Location.Y < VScrollExp.Value Then
                'Determine the vertical change
                dChange = FocusedCtl.Location.Y - VScrollExp.Value
                DoVScrollExp(dChange)
                VScrollExp.Value = VScrollExp.Value + dChange
            End If
        ElseIf FocusedCtl.Parent Is pnlIncCatData Then
            'Determine how much to move in the specified dimension
            If FocusedCtl.Location.Y + FocusedCtl.Height > dIncPaneTall + VScrollInc.Value Then
                'Determine the vertical change
                dChange = FocusedCtl.Location.Y + FocusedCtl.Height + 1 - dIncPaneTall - VScrollInc.Value
                DoVScrollInc(dChange)
                VScrollInc.Value = VScrollInc.Value + dChange
            ElseIf FocusedCtl.Location.Y < VScrollInc.Value Then
                'Determine the vertical change
                dChange = FocusedCtl.Location.Y - VScrollInc.Value
                DoVScrollInc(dChange)
                VScrollInc.Value = VScrollInc.Value + dChange
            End If
        End If

        ' Horizontal checks always use the expense pane width and HScrollExp, and then copy the
        ' value to HScrollInc, because both tabs share one horizontal offset.
        If FocusedCtl.Location.X + FocusedCtl.Width > dExpPaneWide + HScrollExp.Value Then
            'Determine the horizontal change
            dChange = FocusedCtl.Location.X + FocusedCtl.Width + 1 - dExpPaneWide - HScrollExp.Value
            DoHScroll(dChange)
            HScrollExp.Value = HScrollExp.Value + dChange
            HScrollInc.Value = HScrollExp.Value
        ElseIf FocusedCtl.Location.X < HScrollExp.Value Then
            'Determine the horizontal change
            dChange = FocusedCtl.Location.X - HScrollExp.Value
            DoHScroll(dChange)
            HScrollExp.Value = HScrollExp.Value + dChange
            HScrollInc.Value = HScrollExp.Value
        End If

    End Sub

#Region " Handle Panel and Scroll Events "
    ''' <summary>
    ''' During the Scroll event Value still holds the old position and e.NewValue the new one, so
    ''' their difference is how far to move the panels.
    ''' </summary>
    Private Sub VScrollExp_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles VScrollExp.Scroll
        Dim yChange As Single

        'Determine how much to move in the specified dimension
        yChange = e.NewValue - VScrollExp.Value

        DoVScrollExp(yChange)
    End Sub

    Private Sub VScrollInc_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles VScrollInc.Scroll
        Dim yChange As Single

        'Determine how much to move in the specified dimension
        yChange = e.NewValue - VScrollInc.Value

        DoVScrollInc(yChange)
    End Sub
    Private Sub HScrollExp_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HScrollExp.Scroll
        Dim xChange As Single

        'Determine how much to move in the specified dimension
        xChange = e.NewValue - HScrollExp.Value

        DoHScroll(xChange)
        ' Keeps the income bar in step, since DoHScroll has already moved the panels on both tabs.
        HScrollInc.Value = e.NewValue

    End Sub
    Private Sub HScrollInc_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HScrollInc.Scroll
        Dim xChange As Single

        'Determine how much to move in the specified dimension
        xChange = e.NewValue - HScrollInc.Value

        DoHScroll(xChange)
        ' Mirror of the expense handler, so whichever bar the user drags, both bars and both tabs
        ' stay aligned.
        HScrollExp.Value = e.NewValue

    End Sub
    ''' <summary>
    ''' Resizes the scroll bars to the visible pane; for example a pane 400 tall gives LargeChange
    ''' 400 and SmallChange 20, one twentieth of it with a floor of 1.
    ''' </summary>
    Private Sub pnlExpCatMain_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnlExpCatMain.SizeChanged
        'Get the pane size
        Dim dPaneTall As Single = pnlExpCatMain.Height - pnlExpCatHeader.Height - pnlExpCatTotals.Height - HScrollExp.Height
        Dim dPaneWide As Single = pnlExpCatMain.Width - pnlExpCat.Width - VScrollExp.Width

        'Set large change values based on pane sizes
        If VScrollExp.Maximum > dPaneTall Then
            VScrollExp.LargeChange = Math.Max(0, dPaneTall)
            VScrollExp.SmallChange = Math.Max(1, VScrollExp.LargeChange / 20)
            VScrollExp.Enabled = True
        Else
            ' When everything fits, LargeChange is set to Maximum and the bar is disabled, so no
            ' scrolling is possible.
            VScrollExp.LargeChange = VScrollExp.Maximum
            VScrollExp.Enabled = False
        End If

        ' Horizontal sizing is decided here only, from the expense pane, and copied to the income
        ' bar.
        If HScrollExp.Maximum > dPaneWide Then
            HScrollExp.LargeChange = Math.Max(0, dPaneWide)
            HScrollExp.SmallChange = Math.Max(1, HScrollExp.LargeChange / 20)
            HScrollExp.Enabled = True
            HScrollInc.LargeChange = HScrollExp.LargeChange
            HScrollInc.SmallChange = HScrollExp.SmallChange
            HScrollInc.Enabled = True
        Else
            HScrollExp.LargeChange = HScrollExp.Maximum
            HScrollExp.Enabled = False
            HScrollInc.LargeChange = HScrollExp.LargeChange
            HScrollInc.Enabled = False
        End If

        'Scroll panels if they are currently scrolled and storage space increases.
        If VScrollExp.Value > 0 And dPaneTall > VScrollExp.Maximum - VScrollExp.Value Then
            DoVScrollExp((VScrollExp.Maximum - VScrollExp.Value) - Math.Min(dPaneTall, VScrollExp.Maximum))
            VScrollExp.Value = Math.Max(0, VScrollExp.Maximum - dPaneTall)
        End If

        If HScrollExp.Value > 0 And dPaneWide > HScrollExp.Maximum - HScrollExp.Value Then
            DoHScroll((HScrollExp.Maximum - HScrollExp.Value) - Math.Min(dPaneWide, HScrollExp.Maximum))
            HScrollExp.Value = Math.Max(0, HScrollExp.Maximum - dPaneWide)
            HScrollInc.Value = HScrollExp.Value
        End If
    End Sub
    ''' <summary>
    ''' Sets only the vertical income bar, since the horizontal bars follow the expense pane.
    ''' </summary>
    Private Sub pnlIncCatMain_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnlIncCatMain.SizeChanged
        Dim dPaneTall As Single = pnlIncCatMain.Height - pnlIncCatHeader.Height - pnlIncCatTotals.Height - HScrollInc.Height

        If VScrollInc.Maximum > dPaneTall Then
            VScrollInc.LargeChange = Math.Max(0, dPaneTall)
            VScrollInc.SmallChange = Math.Max(1, VScrollInc.LargeChange / 20)
            VScrollInc.Enabled = True
        Else
            VScrollInc.LargeChange = VScrollInc.Maximum
            VScrollInc.Enabled = False
        End If

        If VScrollInc.Value > 0 And dPaneTall > VScrollInc.Maximum - VScrollInc.Value Then
            DoVScrollInc((VScrollInc.Maximum - VScrollInc.Value) - Math.Min(dPaneTall, VScrollInc.Maximum))
            VScrollInc.Value = Math.Max(0, VScrollInc.Maximum - dPaneTall)
        End If
    End Sub

    ''' <summary>
    ''' Moves the name panel and the data panel together so names stay level with their rows; header
    ''' and totals stay put. A positive change moves the content up.
    ''' </summary>
    Private Sub DoVScrollExp(ByVal yChange As Single)
        pnlExpCat.Location = New Point(pnlExpCat.Location.X, pnlExpCat.Location.Y - yChange)
        pnlExpCatData.Location = New Point(pnlExpCatData.Location.X, pnlExpCatData.Location.Y - yChange)
    End Sub
    Private Sub DoVScrollInc(ByVal yChange As Single)
        pnlIncCat.Location = New Point(pnlIncCat.Location.X, pnlIncCat.Location.Y - yChange)
        pnlIncCatData.Location = New Point(pnlIncCatData.Location.X, pnlIncCatData.Location.Y - yChange)
    End Sub
    ''' <summary>
    ''' Moves headers, data and totals on both tabs plus pnlTotals, but not the name panels, so
    ''' category names stay fixed while the columns slide sideways.
    ''' </summary>
    Private Sub DoHScroll(ByVal xChange As Single)
        pnlExpCatHeader.Location = New Point(pnlExpCatHeader.Location.X - xChange, pnlExpCatHeader.Location.Y)
        pnlExpCatData.Location = New Point(pnlExpCatData.Location.X - xChange, pnlExpCatData.Location.Y)
        pnlExpCatTotals.Location = New Point(pnlExpCatTotals.Location.X - xChange, pnlExpCatTotals.Location.Y)

        'Changed this to always do the same thing as the expense scroll control
        pnlIncCatHeader.Location = New Point(pnlIncCatHeader.Location.X - xChange, pnlIncCatHeader.Location.Y)
        pnlIncCatData.Location = New Point(pnlIncCatData.Location.X - xChange, pnlIncCatData.Location.Y)
        pnlIncCatTotals.Location = New Point(pnlIncCatTotals.Location.X - xChange, pnlIncCatTotals.Location.Y)
        pnlTotals.Location = New Point(pnlTotals.Location.X - xChange, pnlTotals.Location.Y)

    End Sub

    ' Mouse scrolling
    Private Sub pnlExpCatMain_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pnlExpCatMain.MouseWheel
        ' Ignores wheel events whose position lies outside the panel's client area.
        If e.X > 0 And e.X < pnlExpCatMain.Width And e.Y > 0 And e.Y < pnlExpCatMain.Height Then
            ' VB And binds tighter than Or, so this reads as: scrolling down with room left, or
            ' scrolling up from a position above zero.
            If e.Delta < 0 And VScrollExp.Value < VScrollExp.Maximum - VScrollExp.LargeChange Or e.Delta > 0 And VScrollExp.Value > 0 Then
                ' One wheel notch (Delta 120) moves five SmallChanges, and a negative Delta
                ' scrolls down; for example Delta -120 with SmallChange 20 gives 100.
                Dim yChange As Single = e.Delta / 120 * VScrollExp.SmallChange * -5
                If yChange > 0 Then
                    ' Clamped to Maximum - LargeChange, the furthest position a scroll bar can
                    ' reach, and to zero on the way up.
                    yChange = Math.Min(yChange, VScrollExp.Maximum - VScrollExp.LargeChange - VScrollExp.Value)
                ElseIf yChange < 0 Then
                    yChange = Math.Max(yChange, -VScrollExp.Value)
                End If
                DoVScrollExp(yChange)
                VScrollExp.Value = VScrollExp.Value + yChange
            End If
        End If
    End Sub
    Private Sub pnlIncCatMain_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pnlIncCatMain.MouseWheel
        If e.X > 0 And e.X < pnlIncCatMain.Width And e.Y > 0 And e.Y < pnlIncCatMain.Height Then
            If e.Delta < 0 And VScrollInc.Value < VScrollInc.Maximum - VScrollInc.LargeChange Or e.Delta > 0 And VScrollInc.Value > 0 Then
                Dim yChange As Single = e.Delta / 120 * VScrollInc.SmallChange * -5
                If yChange > 0 Then
                    yChange = Math.Min(yChange, VScrollInc.Maximum - VScrollInc.LargeChange - VScrollInc.Value)
                ElseIf yChange < 0 Then
                    yChange = Math.Max(yChange, -VScrollInc.Value)
                End If
                DoVScrollInc(yChange)
                VScrollInc.Value = VScrollInc.Value + yChange
            End If
        End If
    End Sub

    'Move the Budget View Notes
    Private Sub pnlAdjNote_MouseDown( _
                      ByVal sender As Object, _
                      ByVal e As System.Windows.Forms.MouseEventArgs) _
                      Handles pnlAdjNote.MouseDown, lblAdjNote.MouseDown

        ' DraggingNote is shared by both notes, so only one note can be dragged at a time.
        If DraggingNote Then Exit Sub

        DraggingNote = True
        ' Screen positions are used rather than e.X and e.Y because the panel and its label have
        ' different local origins but share these handlers.
        MouseX = MousePosition.X
        MouseY = MousePosition.Y
        pnlAdX = pnlAdjNote.Left
        pnlAdY = pnlAdjNote.Top
        Beep()
    End Sub

    Private Sub pnlAdjNote_MouseMove( _
                      ByVal sender As Object, _
                      ByVal e As System.Windows.Forms.MouseEventArgs) _
                      Handles pnlAdjNote.MouseMove, lblAdjNote.MouseMove

        If DraggingNote Then
            ' The new position is the start position plus the total mouse movement since the
            ' press, so small errors do not build up across moves.
            pnlAdjNote.Left = pnlAdX + (MousePosition.X - MouseX)
            pnlAdjNote.Top = pnlAdY + (MousePosition.Y - MouseY)
        End If
    End Sub

    Private Sub pnlAdjNote_MouseUp( _
                      ByVal sender As Object, _
                      ByVal e As System.Windows.Forms.MouseEventArgs) _
                      Handles pnlAdjNote.MouseUp, lblAdjNote.MouseUp

        DraggingNote = False
    End Sub
    Private Sub cbtHideAdjNote_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbtHideAdjNote.Click
        pnlAdjNote.Visible = False
    End Sub

    ''' <summary>
    ''' Same drag logic as the adjustment note, using its own saved start position pnlFAX and
    ''' pnlFAY.
    ''' </summary>
    Private Sub pnlFreeAssetNote_MouseDown( _
                      ByVal sender As Object, _
                      ByVal e As System.Windows.Forms.MouseEventArgs) _
                      Handles pnlFreeAssetNote.MouseDown, lblFreeAssetNote.MouseDown

        If DraggingNote Then Exit Sub

        DraggingNote = True
        MouseX = MousePosition.X
        MouseY = MousePosition.Y
        pnlFAX = pnlFreeAssetNote.Left
        pnlFAY = pnlFreeAssetNote.Top
        Beep()
    End Sub

    Private Sub pnlFreeAssetNote_MouseMove( _
                      ByVal sender As Object, _
                      ByVal e As System.Windows.Forms.MouseEventArgs) _
                      Handles pnlFreeAssetNote.MouseMove, lblFreeAssetNote.MouseMove

        If DraggingNote Then
            pnlFreeAssetNote.Left = pnlFAX + (MousePosition.X - MouseX)
            pnlFreeAssetNote.Top = pnlFAY + (MousePosition.Y - MouseY)
        End If
    End Sub

    Private Sub pnlFreeAssetNote_MouseUp( _
                      ByVal sender As Object, _
                      ByVal e As System.Windows.Forms.MouseEventArgs) _
                      Handles pnlFreeAssetNote.MouseUp, lblFreeAssetNote.MouseUp

        DraggingNote = False

    End Sub
    Private Sub cbtHideFANote_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbtHideFANote.Click
        pnlFreeAssetNote.Visible = False
    End Sub

#End Region

#Region " New Controls and Code Introduced in v 1.3.0322.21775 "

    ''' <summary>
    ''' Each column button follows the same order: offer to save, stop on cancel, remove the old
    ''' controls, shift the headers, set the flag, then rebuild with the new flag.
    ''' </summary>
    Private Sub cbtHideExpAdj_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbtHideExpAdj.Click
        'Hide the expense erase button
        CancelAction = False
        CheckUnsavedAdj()
        If CancelAction Then Exit Sub
        RemoveDynamicControls()
        ExpAdjShift(True)
        ShowExpAdj = False
        Refresh_BudgetManager()
    End Sub
    Private Sub cbtShowExpAdj_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbtShowExpAdj.Click
        'Show the expense erase button
        CancelAction = False
        CheckUnsavedAdj()
        If CancelAction Then Exit Sub
        RemoveDynamicControls()
        ExpAdjShift(False)
        ShowExpAdj = True
        Refresh_BudgetManager()
    End Sub
    Private Sub cbtHideAllAdj_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbtHideAllAdj.Click
        'hide the all adjustment column 
        'Always hides the expense adjustment column
        CancelAction = False
        CheckUnsavedAdj()
        If CancelAction Then Exit Sub
        RemoveDynamicControls()
        AllAdjShift(True)
        ShowAllAdj = False
        Refresh_BudgetManager()
    End Sub
    Private Sub cbtShowAllAdj_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbtShowAllAdj.Click
        'show the all adjustment column
        CancelAction = False
        CheckUnsavedAdj()
        If CancelAction Then Exit Sub
        RemoveDynamicControls()
        AllAdjShift(False)
        ShowAllAdj = True
        Refresh_BudgetManager()
    End Sub
    Private Sub cbtHideIncAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbtHideIncAll.Click
        'Hide the incoming allocation buttons
        'Hides both expense and all adjustment columns
        CancelAction = False
        CheckUnsavedAdj()
        If CancelAction Then Exit Sub
        RemoveDynamicControls()
        AllAdjShift(True)
        ' Shifting only when the expense column is shown keeps the layout from moving twice for a
        ' column that is already hidden.
        If ShowExpAdj Then ExpAdjShift(True)
        ShowAllAdj = False
        ShowExpAdj = False
        Refresh_BudgetManager()
    End Sub
    Private Sub cbtShowIncAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbtShowIncAll.Click
        ''show the incoming allocation buttons
        'Shows the all adjustment column but not the expense column
        CancelAction = False
        CheckUnsavedAdj()
        If CancelAction Then Exit Sub
        RemoveDynamicControls()
        AllAdjShift(False)
        ' Showing income allocations still hides the expense column, with the same guard against a
        ' second shift.
        If ShowExpAdj Then ExpAdjShift(True)
        ShowAllAdj = True
        ShowExpAdj = False
        Refresh_BudgetManager()
    End Sub

    ''' <summary>
    ''' In VB True is -1, so Hide * -1 - 1 gives 0 (False) for True and -1 (True) for False, which
    ''' makes it the same as Not Hide.
    ''' </summary>
    Private Sub ExpAdjShift(ByVal Hide As Boolean)
        lblExpExpAdj.Visible = Hide * -1 - 1
        cbtHideExpAdj.Visible = Hide * -1 - 1
        cbtShowExpAdj.Visible = Hide
        Dim dOffset As Integer
        ' The hidden column still leaves its show button in place, so items to the right move left
        ' by the label width minus that button's width and the pad; showing moves them back by the
        ' same amount.
        dOffset = lblExpExpAdj.Width - cbtShowExpAdj.Width - ShiftPad
        If Not Hide Then dOffset = dOffset * -1
        cbtHideExpAdj.Left = cbtHideExpAdj.Left - dOffset
        cbtShowExpAdj.Left = cbtShowExpAdj.Left - dOffset
        cbtHideAllAdj.Left = cbtHideAllAdj.Left - dOffset
        cbtShowAllAdj.Left = cbtShowAllAdj.Left - dOffset
        cbtHideIncAll.Left = cbtHideIncAll.Left - dOffset
        cbtShowIncAll.Left = cbtShowIncAll.Left - dOffset
        lblExpAvlAdj.Left = lblExpAvlAdj.Left - dOffset
        lblExpCurAvl.Left = lblExpCurAvl.Left - dOffset
        lblExpPerAlt.Left = lblExpPerAlt.Left - dOffset
        lblExpPeriod.Left = lblExpPeriod.Left - dOffset
        lblExpWeekly.Left = lblExpWeekly.Left - dOffset
        lblExpNotes.Left = lblExpNotes.Left - dOffset
        lblIncAvlAdj.Left = lblIncAvlAdj.Left - dOffset
        lblIncPerAlt.Left = lblIncPerAlt.Left - dOffset
        lblIncPeriod.Left = lblIncPeriod.Left - dOffset
        lblIncWeekly.Left = lblIncWeekly.Left - dOffset
        lblIncNotes.Left = lblIncNotes.Left - dOffset
    End Sub
    ''' <summary>
    ''' Hiding removes the whole column, so the offset is the full label width with nothing kept for
    ''' a button.
    ''' </summary>
    Private Sub AllAdjShift(ByVal Hide As Boolean)
        'utility for showing or hiding the allocation adjustment buttons and adjusting page layout, doesn't set booleans
        lblExpAvlAdj.Visible = Hide * -1 - 1
        lblIncAvlAdj.Visible = Hide * -1 - 1
        cbtHideAllAdj.Visible = Hide * -1 - 1
        cbtShowAllAdj.Visible = Hide
        cbtHideIncAll.Visible = Hide * -1 - 1
        cbtShowIncAll.Visible = Hide
        Dim dOffset As Integer
        dOffset = lblExpAvlAdj.Width
        If Not Hide Then dOffset = dOffset * -1
        cbtHideAllAdj.Left = cbtHideAllAdj.Left - dOffset
        cbtShowAllAdj.Left = cbtShowAllAdj.Left - dOffset
        cbtHideIncAll.Left = cbtHideIncAll.Left - dOffset
        cbtShowIncAll.Left = cbtShowIncAll.Left - dOffset
        lblExpCurAvl.Left = lblExpCurAvl.Left - dOffset
        lblExpPerAlt.Left = lblExpPerAlt.Left - dOffset
        lblExpPeriod.Left = lblExpPeriod.Left - dOffset
        lblExpWeekly.Left = lblExpWeekly.Left - dOffset
        lblExpNotes.Left = lblExpNotes.Left - dOffset
        lblIncPerAlt.Left = lblIncPerAlt.Left - dOffset
        lblIncPeriod.Left = lblIncPeriod.Left - dOffset
        lblIncWeekly.Left = lblIncWeekly.Left - dOffset
        lblIncNotes.Left = lblIncNotes.Left - dOffset
    End Sub
#End Region

End Class
