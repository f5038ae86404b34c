''' <summary>
''' Lets the user build a list of accounts or entries of one kind ("Checking", "Credit", "Other
''' Debt" or "Receivables") and edits the DataTable it is given directly. Row i of AccountTable is
''' always shown as item i of lsbAccounts: UpdateList fills the list in row order, and every move,
''' change and delete applies the same index to both. Save validates the fields, appends a new row
''' and rebuilds the list. Change loads a row back into the fields and removes it, so the next Save
''' adds it again. Each edit recomputes the total shown in txbBalTot, and field exits set pblChanges
''' when the fields hold unsaved input.
''' </summary>
Public Class InitAccounts
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The caller's table, which this form changes in place. The code reads and writes the columns
    ''' Name, Pref, AcNum, Bal and Note.
    ''' </summary>
    Friend AccountTable As DataTable
    ''' <summary>
    ''' Chooses the labels, tooltips and visible controls in the Load handler; it is compared
    ''' case-sensitively against four literal names.
    ''' </summary>
    Private AccountType As String
    Dim tips As New ToolTip
    ''' <summary>
    ''' The table and type are stored after InitializeComponent, so the Load handler reads them only
    ''' once the controls exist.
    ''' </summary>
    Public Sub New(ByVal Tb As DataTable, ByVal Type As String)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Passes the account table and account type into this form
        AccountTable = Tb
        AccountType = Type

    End Sub


    Private Sub InitAccounts_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Set labels and tooltips according to account type being initiated; 
        'Label choices can be initial checking or credit accounts; initial payables, or initial receivables

        'Initialize fields
        ClearFields()

        UpdateList()

        ' "Other Debt" and "Receivables" hide the preferred, account-number and notes controls and
        ' rename the labels, leaving only a description and an amount. A type matching no case
        ' keeps the designer's text.
        Select Case AccountType
            Case "Checking"
                lblTitle.Text = "Checking Accounts"
                tips.SetToolTip(txbBalance, "The current bank balance in this account")

            Case "Credit"
                lblTitle.Text = "Credit Accounts"
                tips.SetToolTip(txbBalance, "The amount you currently owe minus any payments you have sent")

            Case "Other Debt"
                lblTitle.Text = "Other Debt (if any)"
                lblAcctName.Text = "Description"
                tips.SetToolTip(txbAcctName, "The description of this obligation")
                chbPreferred.Visible = False
                lblAcctNum.Visible = False
                txbAcctNum.Visible = False
                lblBalance.Text = "Amount"
                tips.SetToolTip(txbBalance, "The amount owed")
                lblNotes.Visible = False
                txbAcctNotes.Visible = False
                cbtChangeAcct.Text = "Change Entry"
                cbtDeleteAcct.Text = "Delete Entry"
                tips.SetToolTip(txbBalTot, "The total all Other Debt.")

            Case "Receivables"
                lblTitle.Text = "Receivables (if any)"
                lblAcctName.Text = "Description"
                tips.SetToolTip(txbAcctName, "The description of this reimbursable expense")
                chbPreferred.Visible = False
                lblAcctNum.Visible = False
                txbAcctNum.Visible = False
                lblBalance.Text = "Amount"
                tips.SetToolTip(txbBalance, "The amount that is owed to you")
                lblNotes.Visible = False
                txbAcctNotes.Visible = False
                cbtChangeAcct.Text = "Change Entry"
                cbtDeleteAcct.Text = "Delete Entry"
                tips.SetToolTip(txbBalTot, "The total all Receivables.")

        End Select

        ' Checking and credit share these tooltips, so they are set once here and not repeated in
        ' each Case.
        If AccountType = "Checking" Or AccountType = "Credit" Then
            tips.SetToolTip(txbAcctName, "The name you will use to refer to this account")
            tips.SetToolTip(chbPreferred, "Use this indicator to select the account that you use the most" & Chr(13) & _
                            "The preferred account will be the default account when entering transactions.")
            tips.SetToolTip(txbAcctNum, "The account number that the bank uses to reference this account (optional)." _
                             & Chr(13) & "For security purposes, you may prefer to only enter part of the number")
            tips.SetToolTip(txbAcctNotes, "Any additional notes that you would like to capture for future reference (optional)")
            tips.SetToolTip(txbBalTot, "The total balances of all accounts.")
        End If
        tips.SetToolTip(cbtSave, "Click to add to list")
        tips.SetToolTip(cbtClear, "Click to clear fields")

        ' AutomaticDelay also resets the other ToolTip delays, and would set the pop delay to 10 x
        ' 400 = 4000 ms. AutoPopDelay is therefore set afterwards, so tips stay up for 10 seconds.
        tips.AutomaticDelay = 400
        tips.AutoPopDelay = 10000

    End Sub
    Private Sub cbtClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtClear.Click
        ClearFields()
    End Sub

    Private Sub ClearFields()
        'Clear initiator fields
        txbAcctName.Text = ""
        txbAcctNum.Text = ""
        txbAcctNotes.Text = ""
        chbPreferred.Checked = False
        ' The balance resets to zero in currency format and not to blank, so CheckForChanges still
        ' finds a numeric value.
        txbBalance.Text = Format(0, "c")
        txbAcctName.Focus()
        ' Empty fields hold nothing unsaved, so pblChanges is cleared.
        pblChanges = False
    End Sub

    Private Sub UpdateList()
        ' The list is rebuilt from the table on every call, so its item order follows the row
        ' order.
        lsbAccounts.Items.Clear()

        Dim R As DataRow
        Dim Sign As String
        For Each R In AccountTable.Rows
            ' The preferred row gets a " **" marker. For example, Name "Main" with Bal 250 and
            ' Pref True shows as "Main **      ($250.00)" under a US currency format.
            If R("Pref") = True Then
                Sign = " **"
            Else
                Sign = ""
            End If
            lsbAccounts.Items.Add(R("Name") & Sign & "      (" & Format(CDec(R("Bal")), "c") & ")")
        Next
        CalculateBal()
    End Sub

    Private Sub CalculateBal()
        If AccountTable.Rows.Count > 0 Then
            ' Sums Bal over rows with a non-empty Name. The row-count check means Compute is only
            ' called when the table holds rows; an empty table shows a zero total.
            txbBalTot.Text = Format(AccountTable.Compute("Sum(Bal)", "Name<>''"), "c")
        Else
            txbBalTot.Text = Format(0, "c")
        End If
    End Sub


    Private Sub cbtSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtSave.Click
        'Saves the account information to the data table and lists box

        'Make sure that name is not blank
        If txbAcctName.Text = "" Then
            MsgBox("You must enter a name or description", MsgBoxStyle.Critical, "Missing Name")
            txbAcctName.Focus()
            Exit Sub
        End If

        'Check table for existing name
        Dim row As DataRow
        For Each row In AccountTable.Rows
            ' The comparison ignores case, so "savings" is rejected when "Savings" exists. An
            ' account being changed was already removed from the table, so it can be saved under
            ' its own name.
            If String.Compare(CType(row("Name"), String), txbAcctName.Text, True) = 0 Then
                MsgBox("Name already exists.  Please choose a new Name.", MsgBoxStyle.Exclamation, "Invalid name")
                txbAcctName.Focus()
                Exit Sub
            End If
        Next

        'Save to table if checks are successful
        Dim newAccount As DataRow
        newAccount = AccountTable.NewRow()

        newAccount("Name") = txbAcctName.Text
        newAccount("Pref") = chbPreferred.Checked
        ' Other rows lose the preferred flag only when the balance will pass the check below. A
        ' save rejected for a bad balance therefore leaves the existing preferred account alone,
        ' and at most one row keeps Pref True.
        If chbPreferred.Checked = True And (txbBalance.Text = "" Or IsNumeric(txbBalance.Text)) Then
            Dim pref As DataRow
            For Each pref In AccountTable.Rows
                pref("Pref") = False
            Next
        End If
        newAccount("AcNum") = txbAcctNum.Text
        ' A blank balance is saved as 0, not rejected.
        If txbBalance.Text = "" Then
            newAccount("Bal") = 0
        Else
            If IsNumeric(txbBalance.Text) Then
                newAccount("Bal") = CDec(txbBalance.Text)
            Else
                MsgBox("Balance must be a numerical value.", MsgBoxStyle.Critical, "Invalid Balance")
                Exit Sub
            End If
        End If
        newAccount("Note") = txbAcctNotes.Text

        ' Rows.Add appends, so a new or changed entry always lands at the end of the list.
        AccountTable.Rows.Add(newAccount)

        ClearFields()
        UpdateList()
    End Sub

    Private Sub cbtUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtUp.Click
        'Move the selected item up
        If lsbAccounts.SelectedIndex <= -1 Then
            MsgBox("Select an account to move.", MsgBoxStyle.OkOnly, "Invalid Request")
            Exit Sub
        ElseIf lsbAccounts.SelectedIndex = 0 Then
            MsgBox("First item cannot be moved up.", MsgBoxStyle.OkOnly, "Invalid Request")
            Exit Sub
        End If

        ' The list item is the display string, so it is moved as it is and not rebuilt from the
        ' row.
        Dim nam As String = lsbAccounts.SelectedItem
        Dim i As Integer = lsbAccounts.SelectedIndex

        lsbAccounts.Items.RemoveAt(i)
        lsbAccounts.Items.Insert(i - 1, nam)
        lsbAccounts.SelectedIndex = i - 1

        Dim row, newRow As DataRow
        ' The five columns are copied into a fresh row before the original is removed. Removing at
        ' i and inserting at i - 1 keeps the table order the same as the list, e.g. index 2
        ' becomes index 1 in both.
        row = AccountTable.Rows(i)
        newRow = AccountTable.NewRow

        newRow("Name") = row("Name")
        newRow("Pref") = row("Pref")
        newRow("AcNum") = row("AcNum")
        newRow("Bal") = row("Bal")
        newRow("Note") = row("Note")

        AccountTable.Rows.RemoveAt(i)
        AccountTable.Rows.InsertAt(newRow, i - 1)


    End Sub

    Private Sub cbtDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtDown.Click
        'Moves selected item down
        If lsbAccounts.SelectedIndex <= -1 Then
            MsgBox("Select an account to move.", MsgBoxStyle.OkOnly, "Invalid Request")
            Exit Sub
        ElseIf lsbAccounts.SelectedIndex >= lsbAccounts.Items.Count - 1 Then
            MsgBox("Last item cannot be moved down.", MsgBoxStyle.OkOnly, "Invalid Request")
            Exit Sub
        End If

        Dim nam As String = lsbAccounts.SelectedItem
        Dim i As Integer = lsbAccounts.SelectedIndex

        lsbAccounts.Items.RemoveAt(i)
        lsbAccounts.Items.Insert(i + 1, nam)
        lsbAccounts.SelectedIndex = i + 1

        Dim row As DataRow
        Dim newRow As DataRow
        row = AccountTable.Rows(i)
        newRow = AccountTable.NewRow

        newRow("Name") = row("Name")
        newRow("Pref") = row("Pref")
        newRow("AcNum") = row("AcNum")
        newRow("Bal") = row("Bal")
        newRow("Note") = row("Note")

        AccountTable.Rows.RemoveAt(i)
        ' The same index math as moving up, mirrored: the row removed at i is inserted at i + 1,
        ' matching the list item moved above.
        AccountTable.Rows.InsertAt(newRow, i + 1)
    End Sub

    Private Sub cbtChangeAcct_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtChangeAcct.Click
        'changeAcct provides the ability for the user to change previously entered
        'account information by deleting selected item from table and adding 
        'data to the input fields
        If lsbAccounts.SelectedIndex <= -1 Then
            MsgBox("Select an account to change.", MsgBoxStyle.OkOnly, "Invalid Request")
            Exit Sub
        End If
        Dim i As Integer
        i = lsbAccounts.SelectedIndex

        Dim acct As DataRow
        ' The list index is used directly as the row index, which relies on the list and table
        ' being in the same order.
        acct = AccountTable.Rows(i)

        txbAcctName.Text = CType(acct("Name"), String)
        If acct("Pref") = True Then
            chbPreferred.Checked = True
        Else
            chbPreferred.Checked = False
        End If
        txbAcctNum.Text = CType(acct("AcNum"), String)
        ' The balance is shown in currency format. Save and txbBalance_Leave send this text
        ' through IsNumeric and CDec.
        txbBalance.Text = Format(acct("Bal"), "c")
        txbAcctNotes.Text = CType(acct("Note"), String)

        lsbAccounts.Items.RemoveAt(i)
        ' The row is deleted now and only returns when Save is clicked. Clearing the fields or
        ' closing the form at this point drops it, and a saved change moves it to the end, e.g.
        ' the first of three entries becomes the third.
        AccountTable.Rows.RemoveAt(i)

        CalculateBal()

        cbtSave.Focus()
        ' The fields now hold data that is in no row, so pblChanges is set.
        pblChanges = True

    End Sub

    Private Sub cbtDeleteAcct_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtDeleteAcct.Click
        'Remove selected item from list box and table
        If lsbAccounts.SelectedIndex <= -1 Then
            MsgBox("Select an account to delete.", MsgBoxStyle.OkOnly, "Invalid Request")
            Exit Sub
        End If
        Dim i As Integer
        i = lsbAccounts.SelectedIndex
        lsbAccounts.Items.RemoveAt(i)
        AccountTable.Rows.RemoveAt(i)

        CalculateBal()
    End Sub

    ''' <summary>
    ''' On a non-numeric value the box gets focus back and the change check is skipped. Valid input
    ''' is rewritten in currency format, e.g. "12.5" becomes "$12.50".
    ''' </summary>
    Private Sub txbBalance_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txbBalance.Leave
        'Formats the balance textbox
        If txbBalance.Text = "" Then
            txbBalance.Text = Format(0, "c")
        ElseIf IsNumeric(txbBalance.Text) = False Then
            MsgBox("Balance must be a numerical value.", MsgBoxStyle.Critical, "Invalid Balance")
            txbBalance.Focus()
            Exit Sub
        Else
            txbBalance.Text = Format(CDec(txbBalance.Text), "c")
        End If
        CheckForChanges()
    End Sub

    ''' <summary>
    ''' One handler serves the three text boxes, so leaving any of them refreshes pblChanges.
    ''' </summary>
    Private Sub CheckChanges(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txbAcctNum.Leave, _
txbAcctNotes.Leave, txbAcctName.Leave
        CheckForChanges()
    End Sub

    Private Sub CheckForChanges()
        ' OrElse stops evaluation before CDec when the balance is not numeric, so CDec only sees
        ' parsable text. Non-numeric text counts as a change. pblChanges is cleared only when all
        ' three text fields are blank and the balance parses to zero.
        If txbAcctName.Text <> "" Or txbAcctNum.Text <> "" Or txbAcctNotes.Text <> "" OrElse Not IsNumeric(txbBalance.Text) OrElse CDec(txbBalance.Text) <> 0 Then
            pblChanges = True
        Else
            pblChanges = False
        End If
    End Sub

    Private Sub txbBalance_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txbBalance.GotFocus
        ' The whole balance is selected so that typing replaces the formatted amount instead of
        ' adding to it.
        txbBalance.SelectAll()
    End Sub

End Class
