''' <summary>
''' Shows a dialog that lets the user allocate some or all of the non-reimbursed income to an income
''' source, or decline. The caller must call GetInput before showing the form, because Load reads
''' the fields it sets. After a Yes result, the caller reads AllocIncID and AllocAmt. Load fills the
''' combo from PublicRoutines.IncomeArray and selects the default source, or the earlier source when
''' PrevAlloc is set. Amount edits are reformatted as currency when the box loses focus, and cbtYes
''' checks the amount and source before storing them.
''' </summary>
Public Class AllocOrNot
    Private NRIncome As Decimal                 'non-reimb income
    Friend AllocAmt As Decimal                  'allocated income
    Friend AllocIncID As Integer                'allocated income ID
    Private PrevAlloc As Boolean                'true if it's a previous allocation
    Private IncomeList(,) As String             'IncomeID, IncomeName, Default?
    Private AMChanged As Boolean = False        'if amount is changed
    Private tips As New System.Windows.Forms.ToolTip()

    ''' <summary>
    ''' Only stores the values; the form's Load event uses them later to fill the controls.
    ''' </summary>
    Friend Sub GetInput(ByVal NRInc As Decimal, ByVal AllIncID As Integer, ByVal AllAmt As Decimal, ByVal PrvAll As Boolean)
        NRIncome = NRInc
        AllocIncID = AllIncID
        AllocAmt = AllAmt
        PrevAlloc = PrvAll
    End Sub

    Private Sub AllocateOrNot_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim x As Integer

        ' This currency text is also parsed back with CDec in cbtYes_Click, where it serves as the
        ' available amount.
        txbNRIncome.Text = Format(NRIncome, "c")
        tips.SetToolTip(Me.txbNRIncome, "Total income minus reimbursements")
        IncomeList = PublicRoutines.IncomeArray()
        For x = 0 To IncomeList.GetUpperBound(0)
            cmbIncome.Items.Add(IncomeList(x, 1))
            ' If more than one row is marked default, the last one wins. Each assignment fires
            ' cmbIncome_SelectedIndexChanged, which may rewrite the amount box.
            If IncomeList(x, 2) = "True" Then       'default income
                cmbIncome.SelectedIndex = x
            End If
        Next

        ' This runs after the selection, so it replaces whatever the selection handler put in the
        ' amount box.
        txbAllocAmt.Text = Format(AllocAmt, "c")
        tips.SetToolTip(Me.txbAllocAmt, "Amount that will be allocated to the budget")

        If PrevAlloc Then
            For x = 0 To IncomeList.GetUpperBound(0)
                If IncomeList(x, 0) = AllocIncID.ToString Then
                    cmbIncome.SelectedIndex = x
                End If
            Next
            txbAllocAmt.Text = Format(AllocAmt, "c")
            ' Puts Yes first in the tab order when an earlier allocation is being edited.
            cbtYes.TabIndex = 0

        End If
    End Sub

    Private Sub txbAllocAmt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txbAllocAmt.TextChanged
        ' Programmatic changes in Load and in the combo handler also set this flag.
        AMChanged = True
    End Sub

    Private Sub txbAllocAmt_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txbAllocAmt.Leave
        If AMChanged Then
            ' A blank entry is left as it is and the flag is cleared; cbtYes rejects it later as
            ' non-numeric.
            If txbAllocAmt.Text = "" Then
            ElseIf IsNumeric(txbAllocAmt.Text) Then
                txbAllocAmt.Text = Format(CDec(txbAllocAmt.Text), "c")
            Else
                MsgBox("Amount must be a numeric value.", , "Invalid entry")
                ' Returning early keeps the flag set, so the next Leave checks the text again.
                txbAllocAmt.Focus()
                Exit Sub
            End If
            AMChanged = False
        End If
    End Sub

    Private Sub cbtYes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtYes.Click
        If Not IsNumeric(txbAllocAmt.Text) Then
            MsgBox("Amount must be a numeric value.", , "Invalid entry")
            txbAllocAmt.Focus()
            Exit Sub
        End If

        ' Zero is rejected first, so the sign test only sees nonzero amounts. For example, with
        ' income $500, an amount of -100 fails the sign test and 600 fails the size test. With
        ' zero income, any nonzero amount fails the sign test.
        If CDec(txbAllocAmt.Text) = 0 Then
            MsgBox("No allocation amount entered.", , "Missing amount")
            txbAllocAmt.Focus()
            Exit Sub
        End If
        If Math.Sign(CDec(txbAllocAmt.Text)) <> Math.Sign(CDec(txbNRIncome.Text)) Then
            MsgBox("The sign of the allocation amount must be the same as the sign of the income.", , "Incorrect sign")
            txbAllocAmt.Focus()
            Exit Sub
        End If
        If Math.Abs(CDec(txbAllocAmt.Text)) > Math.Abs(CDec(txbNRIncome.Text)) Then
            MsgBox("Allocation amount cannot be greater than available amount.", , "Invalid entry")
            txbAllocAmt.Focus()
            Exit Sub
        End If

        If cmbIncome.SelectedIndex < 0 Then
            MsgBox("You must select an income source.", , "Missing income")
            cmbIncome.Focus()
            Exit Sub
        ElseIf CDec(IncomeList(cmbIncome.SelectedIndex, 3)) <> 0 Then
            If MsgBox("This income source has an automatic " & IncomeList(cmbIncome.SelectedIndex, 4) & " allocation.  Are you sure you want to post an additional manual allocation?", vbYesNo, "Allocation check") = vbNo Then
                cmbIncome.Focus()
                Exit Sub
            End If
        End If


        ' These values are stored only after every check passes, so a No or cancelled dialog
        ' leaves the GetInput values in place.
        AllocIncID = CInt(IncomeList(cmbIncome.SelectedIndex, 0))
        AllocAmt = CDec(txbAllocAmt.Text)
        Me.DialogResult = Windows.Forms.DialogResult.Yes
        Me.Close()
    End Sub

    Private Sub cbtNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtNo.Click
        Me.DialogResult = Windows.Forms.DialogResult.No
        Me.Close()

    End Sub

    Private Sub txbAllocAmt_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txbAllocAmt.GotFocus
        txbAllocAmt.SelectAll()
    End Sub


    Private Sub cmbIncome_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbIncome.SelectedIndexChanged
        ' A source with an automatic allocation sets the amount to zero. Otherwise the full income
        ' is filled in only when the amount is blank, non-numeric or zero. For example, $0.00
        ' becomes $250.00 when the income is 250.
        If CDec(IncomeList(cmbIncome.SelectedIndex, 3)) = 0 Then
            Dim AllocVal As Decimal = 0
            If IsNumeric(txbAllocAmt.Text) Then
                AllocVal = CDec(txbAllocAmt.Text)
            End If
            If AllocVal = 0 Then    'update the allocation if they haven't entered an amount
                txbAllocAmt.Text = Format(NRIncome, "c")
            End If
        Else            'automatic allocation so set amount to zero
            txbAllocAmt.Text = Format(0, "c")
        End If
    End Sub

End Class
