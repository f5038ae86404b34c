Public Class ReconEntry
    ''' <summary>
    ''' One tooltip object serves every hint set in the load handler, so the 300 ms show delay and
    ''' 30 s display time apply to all of them.
    ''' </summary>
    Dim Tips As New ToolTip
    ''' <summary>
    ''' GetInput sets this and the load handler reads it once, so it must be set before the form is
    ''' shown or the full layout appears.
    ''' </summary>
    Dim Initialization As Boolean
    ''' <summary>
    ''' Holds the result of CheckEntries: it starts True and is cleared only when both fields pass,
    ''' which tells the Continue handler whether to close.
    ''' </summary>
    Dim CancelAction As Boolean

    Friend Sub GetInput(ByVal Init As Boolean)
        Initialization = Init
    End Sub

    Private Sub ReconEntry_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' In initialization mode the cash field and its labels are hidden, the note is replaced
        ' and the help link is removed, which leaves only early income to enter.
        If Initialization Then
            lblCash.Visible = False
            lblCashDetail.Visible = False
            txbCash.Visible = False
            lblNote.Text = "Before proceeding to the next step, please identify whether you have received any income outside of the normal schedule.  This is necessary to accurately calculate available funds."
            lblNoteHelp.Visible = False
        End If

        ' Both boxes start from the shared values pblCash and pblEarlyInc, formatted as currency
        ' for the current culture.
        txbCash.Text = Format(pblCash, "c")
        txbEarlyInc.Text = Format(pblEarlyInc, "c")

        Tips.SetToolTip(txbCash, "Total cash not in checking or savings accounts")
        Tips.SetToolTip(txbEarlyInc, "Income received early as of the upcoming Sunday" & Chr(13) & _
                                        "Only relevant for income with automatic periodical allotments" & Chr(13) & _
                                        "A positive value represents early income." & Chr(13) & _
                                        "A negative value represents late income." & Chr(13) & Chr(13) & _
                                        "Click the 'Wizard' button for step-by-step calculations.")
        Tips.SetToolTip(cbtEIWizard, "Calculate early or late income")
        Tips.SetToolTip(lblNoteHelp, "Click for more details")
        Tips.SetToolTip(cbtContinue, "Proceed to the main reconciliation screen")
        Tips.AutomaticDelay = 300
        Tips.AutoPopDelay = 30000
    End Sub

    Private Sub cbtCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub cbtContinue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtContinue.Click
        ' Validation writes the parsed values back to pblCash and pblEarlyInc, so OK is returned
        ' only after both have been stored.
        Call CheckEntries()
        If CancelAction Then
            Exit Sub
        Else
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub ReconEntry_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing can move focus out of a box, which would fire its Leave handler and run
        ' CheckEntries on a form that is closing; removing the handlers first prevents that.
        RemoveHandler txbCash.Leave, AddressOf txbCash_Leave
        RemoveHandler txbEarlyInc.Leave, AddressOf txbEarlyInc_Leave
    End Sub

    Private Sub CheckEntries()
        ' Each early Exit Sub leaves this True, so a rejected field blocks Continue.
        CancelAction = True

        ' IsNumeric accepts currency-formatted text, so a value that Format has already turned
        ' into currency can be read back unchanged.
        If IsNumeric(txbCash.Text) Then
            pblCash = CDec(txbCash.Text)
            txbCash.Text = Format(pblCash, "c")
        ElseIf txbCash.Text = "" Or txbCash.Text = " " Then
            pblCash = 0
            txbCash.Text = Format(pblCash, "c")
        Else
            MsgBox("Cash must be a numeric value.", MsgBoxStyle.Critical, "Invalid entry")
            txbCash.Focus()
            Exit Sub
        End If

        ' The check reads the box again after formatting. A value of -20 is stored as -20, shown
        ' as negative currency and coloured red.
        If CDec(txbCash.Text) < 0 Then
            txbCash.ForeColor = Color.Red
        Else
            txbCash.ForeColor = Color.Black
        End If

        ' The same rules apply as for cash. A positive value means income arrived early and a
        ' negative value means it arrived late.
        If IsNumeric(txbEarlyInc.Text) Then
            pblEarlyInc = CDec(txbEarlyInc.Text)
            txbEarlyInc.Text = Format(pblEarlyInc, "c")
        ElseIf txbEarlyInc.Text = "" Or txbEarlyInc.Text = " " Then
            pblEarlyInc = 0
            txbEarlyInc.Text = Format(pblEarlyInc, "c")
        Else
            MsgBox("Income Received Early must be a numeric value.", MsgBoxStyle.Critical, "Invalid entry")
            txbEarlyInc.Focus()
            Exit Sub
        End If

        If CDec(txbEarlyInc.Text) < 0 Then
            txbEarlyInc.ForeColor = Color.Red
        Else
            txbEarlyInc.ForeColor = Color.Black
        End If
        CancelAction = False
    End Sub

    Private Sub txbCash_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txbCash.Leave
        ' Validation is skipped when focus moves to Cancel, so the user can leave with invalid
        ' text and no message box appears.
        If Me.ActiveControl IsNot cbtCancel Then Call CheckEntries()
    End Sub

    Private Sub txbEarlyInc_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txbEarlyInc.Leave
        If Me.ActiveControl IsNot cbtCancel Then Call CheckEntries()
    End Sub

    Private Sub txbCash_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txbCash.GotFocus
        txbCash.SelectAll()
    End Sub

    Private Sub txbEarlyInc_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txbEarlyInc.GotFocus
        txbEarlyInc.SelectAll()
    End Sub

    Private Sub cbtEIWizard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtEIWizard.Click
        Dim WizardFrm As New ReconEarlyIncWizard

        WizardFrm.ShowDialog()
        If WizardFrm.DialogResult = Windows.Forms.DialogResult.OK Then
            ' The wizard's total is read from its text box and reformatted as currency, but it is
            ' stored only when CheckEntries runs next.
            txbEarlyInc.Text = Format(CDec(WizardFrm.txbTotalEarly.Text), "c")
        End If
        WizardFrm.Dispose()
    End Sub

    Private Sub txbEarlyInc_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txbEarlyInc.DoubleClick
        ' Double-clicking the field opens the same wizard. The click handler does not use sender
        ' or e, so it can be called with Nothing.
        Call cbtEIWizard_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' F8 in either money box opens the calculator, and all other keys are ignored.
    ''' </summary>
    Private Sub txb_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txbCash.KeyDown, txbEarlyInc.KeyDown
        Dim txb As TextBox = CType(sender, TextBox)
        Dim Calc As Calculator

        Select Case e.KeyCode
            Case Keys.F8
                Calc = New Calculator
                Calc.ShowDialog()
                If Calc.DialogResult = DialogResult.OK Then
                    ' The accepted value is written in number format, not currency; CheckEntries
                    ' reformats it as currency the next time it runs.
                    txb.Text = Format(Calc.AcceptedVal, "n")
                End If
                Calc.Dispose()
                ' The text is selected again so the next keystroke replaces the calculator result.
                txb.SelectAll()
        End Select
    End Sub

    Private Sub lblNoteHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblNoteHelp.Click
        MsgBox("In order to accurately calculate total available funds, all transfers between your bank accounts and Cash must be entered in 3D Budget." & Chr(10) & Chr(10) & _
               "Transfers to and from Cash are movements of money between your bank accounts and your wallet.  Examples are ATM cash withdrawals or deposits, direct cash withdrawals or deposits, and cash advances from your credit card." & Chr(10) & Chr(10) & _
               "Any transaction that moves money between a bank account and your wallet is a transfer to or from Cash and must be accounted for in order to calculate your total funds accurately.", _
                MsgBoxStyle.OkOnly, _
                "Transfers to and from Cash")
    End Sub
End Class
