''' <summary>
''' A search form that collects filter criteria for transactions, or for allotments when the
''' checkbox is ticked, and passes them on through the shared pbl* values. On load it fills its
''' fields from those values, so the last search reappears. Search writes the fields back, closes
''' this form and opens a TransLedger as an MDI child. Each text box selects its text on focus, and
''' on leaving it checks the entry and returns focus when the entry is invalid.
''' </summary>
Public Class TransSearch

	''' <summary>
	''' Row r holds one account. cmbAcct shows row r at index r + 1, because index 0 is the blank
	''' "all accounts" entry.
	''' </summary>
	Private AccountList(,) As String
	''' <summary>
	''' Kept so that unticking the allotment checkbox can restore the transaction types.
	''' </summary>
	Private Types() As String
	Private tips As New ToolTip

	Private Sub TransSearch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

		cmbType.Items.Clear()
		cmbAcct.Items.Clear()

		' The blank first entry means no type filter.
		Types = New String() {"", "Expense", "Income", "Transfer"}
		cmbType.Items.AddRange(Types)
		cmbAcct.Items.Add("")

		AccountList = PublicRoutines.AccountArray(False)
		' AccountList(Account #, Account Name)
		Dim loopctr As Integer
		For loopctr = 0 To AccountList.GetUpperBound(0)
			cmbAcct.Items.Add(AccountList(loopctr, 1))
		Next

		lblInstructions.Text = "Define the criteria below for which you want to display transactions.  " & _
				vbLf & "Leave fields blank to search all transactions."

		tips.SetToolTip(txbAmtFrom, "For Amount use positive values only (both negative and positive will be returned).")
		tips.SetToolTip(txbAmtTo, "For Amount use positive values only (both negative and positive will be returned).")
		tips.SetToolTip(txbDescFrom, "Use an * at the beginning or end to designate a wildcard character.")
		tips.SetToolTip(txbTrckFrom, "Use an * at the beginning or end to designate a wildcard character.")
		tips.SetToolTip(chbAllotments, "Check here to search allotments instead of transactions.")
		tips.AutomaticDelay = 200
		tips.AutoPopDelay = 10000

		' Zero numbers and the midnight-only date literal (1/1/0001) mark a criterion as unset, so
		' only real values are shown.
		If pblTransFrom <> 0 Then txbTransFrom.Text = pblTransFrom
		If pblTransTo <> 0 Then txbTransTo.Text = pblTransTo
		If pblDateFrom > #12:00:00 AM# Then txbDateFrom.Text = Format(pblDateFrom, "M/d/yyyy")
		If pblDateTo > #12:00:00 AM# Then txbDateTo.Text = Format(pblDateTo, "M/d/yyyy")
		If pblDesc <> "" Then
			' Stored patterns use % at either end, but the user types *. Only the first and last
			' characters are converted, so "%rent" displays as "*rent" and an inner % is left
			' alone.
			If pblDesc.EndsWith("%") Then pblDesc = pblDesc.Remove(pblDesc.Length - 1, 1) & "*"
			If pblDesc.StartsWith("%") Then pblDesc = "*" & pblDesc.Remove(0, 1)
		End If
		txbDescFrom.Text = pblDesc
		If pblAmtFrom <> 0 Then txbAmtFrom.Text = pblAmtFrom
		If pblAmtTo <> 0 Then txbAmtTo.Text = pblAmtTo
		If pblTrck <> "" Then
			If pblTrck.EndsWith("%") Then pblTrck = pblTrck.Remove(pblTrck.Length - 1, 1) & "*"
			If pblTrck.StartsWith("%") Then pblTrck = "*" & pblTrck.Remove(0, 1)
		End If
		txbTrckFrom.Text = pblTrck
		For loopctr = 0 To AccountList.GetUpperBound(0)
			' Matches on the account number as text and selects loopctr + 1 to skip the blank
			' entry. If no row matches, the selection is left as it was.
			If AccountList(loopctr, 0) = pblTransAcct.ToString Then
				cmbAcct.SelectedIndex = loopctr + 1
				Exit For
			End If
		Next
		' Setting Text selects the matching type item if one exists.
		cmbType.Text = pblTransType

		txbDescFrom.Select()

	End Sub

	''' <summary>
	''' Empty fields are stored as the same zero or midnight sentinels that Load treats as unset.
	''' Non-empty text goes through CInt, CDate or CDec, which throw on text they can't parse.
	''' </summary>
	Private Sub cbtSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtSearch.Click

		If txbTransFrom.Text = "" Then
			pblTransFrom = 0
		Else
			pblTransFrom = CInt(txbTransFrom.Text)
		End If
		If txbTransTo.Text = "" Then
			pblTransTo = 0
		Else
			pblTransTo = CInt(txbTransTo.Text)
		End If
		If txbDateFrom.Text = "" Then
			pblDateFrom = #12:00:00 AM#
		Else
			pblDateFrom = CDate(txbDateFrom.Text)
		End If
		If txbDateTo.Text = "" Then
			pblDateTo = #12:00:00 AM#
		Else
			pblDateTo = CDate(txbDateTo.Text)
		End If
		pblDesc = txbDescFrom.Text
		' This is the reverse of the conversion in Load. For example, "*rent*" becomes "%rent%".
		If pblDesc.EndsWith("*") Then pblDesc = pblDesc.Remove(pblDesc.Length - 1, 1) & "%"
		If pblDesc.StartsWith("*") Then pblDesc = "%" & pblDesc.Remove(0, 1)
		If txbAmtFrom.Text = "" Then
			pblAmtFrom = 0
		Else
			pblAmtFrom = CDec(txbAmtFrom.Text)
		End If
		If txbAmtTo.Text = "" Then
			pblAmtTo = 0
		Else
			pblAmtTo = CDec(txbAmtTo.Text)
		End If
		pblTrck = txbTrckFrom.Text
		If pblTrck.EndsWith("*") Then pblTrck = pblTrck.Remove(pblTrck.Length - 1, 1) & "%"
		If pblTrck.StartsWith("*") Then pblTrck = "%" & pblTrck.Remove(0, 1)
		' Index 0 is the blank entry, so it means no account (0 and ""). Index k maps to
		' AccountList row k - 1.
		If cmbAcct.SelectedIndex > 0 Then
			pblTransAcct = AccountList(cmbAcct.SelectedIndex - 1, 0)
			pblTransAcctNm = AccountList(cmbAcct.SelectedIndex - 1, 1)
		Else
			pblTransAcct = 0
			pblTransAcctNm = ""
		End If
		pblTransType = cmbType.Text
		pblAllot = chbAllotments.Checked
		' The ledger is created after all shared values are set. Its MdiParent is whatever
		' Form.ActiveForm returns at that point.
		Me.Close()
		Dim NewForm As New TransLedger()
		NewForm.MdiParent = ActiveForm
		NewForm.Show()

	End Sub

	Private Sub cbtCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtCancel.Click

		Me.Close()

	End Sub

#Region "Date Validation"

	Private Sub txbDateFrom_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txbDateFrom.GotFocus

		txbDateFrom.SelectAll()

	End Sub

	''' <summary>
	''' A blank field is allowed. A valid date is rewritten as M/d/yyyy, the same format Load uses.
	''' Anything else shows a message and returns focus to the field.
	''' </summary>
	Private Sub txbDateFrom_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txbDateFrom.Leave

		If Not txbDateFrom.Text = "" Then
			If IsDate(txbDateFrom.Text) Then	 'valid date
				txbDateFrom.Text = Format(CDate(txbDateFrom.Text), "M/d/yyyy")
			Else
				MsgBox("You must enter a valid date.", , "Invalid entry")
				txbDateFrom.Focus()
			End If
		End If

	End Sub

	Private Sub txbDateTo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txbDateTo.GotFocus

		txbDateTo.SelectAll()

	End Sub

	Private Sub txbDateTo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txbDateTo.Leave

		If Not txbDateTo.Text = "" Then
			If IsDate(txbDateTo.Text) Then	 'valid date
				txbDateTo.Text = Format(CDate(txbDateTo.Text), "M/d/yyyy")
			Else
				MsgBox("You must enter a valid date.", , "Invalid entry")
				txbDateTo.Focus()
			End If
		End If

	End Sub

#End Region

#Region "Amount Validation"

	Private Sub txbAmtFrom_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txbAmtFrom.GotFocus

		txbAmtFrom.SelectAll()

	End Sub

	Private Sub txbAmtFrom_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txbAmtFrom.Leave

		' A blank field is allowed. Any other text must pass IsNumeric before Search converts it
		' with CDec.
		If txbAmtFrom.Text <> "" And Not IsNumeric(txbAmtFrom.Text) Then
			MsgBox("You must enter a numeric amount.", , "Invalid entry")
			txbAmtFrom.Focus()
		End If

	End Sub

	Private Sub txbAmtTo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txbAmtTo.GotFocus

		txbAmtTo.SelectAll()

	End Sub

	Private Sub txbAmtTo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txbAmtTo.Leave

		If txbAmtTo.Text <> "" And Not IsNumeric(txbAmtTo.Text) Then
			MsgBox("You must enter a numeric amount.", , "Invalid entry")
			txbAmtTo.Focus()
		End If

	End Sub

#End Region

#Region "Trans # Validation"

	Private Sub txbTransFrom_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txbTransFrom.GotFocus

		txbTransFrom.SelectAll()

	End Sub

	Private Sub txbTransFrom_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txbTransFrom.Leave

		' A blank field is allowed. Any other text must pass IsTransID before Search converts it
		' with CInt.
		If txbTransFrom.Text <> "" And Not IsTransID(txbTransFrom.Text) Then
			MsgBox("You must enter a numeric transaction number.", , "Invalid entry")
			txbTransFrom.Focus()
		End If

	End Sub

	Private Sub txbTransTo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txbTransTo.GotFocus

		txbTransTo.SelectAll()

	End Sub

	Private Sub txbTransTo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txbTransTo.Leave

		If txbTransTo.Text <> "" And Not IsTransID(txbTransTo.Text) Then
			MsgBox("You must enter a numeric transaction number.", , "Invalid entry")
			txbTransTo.Focus()
		End If

	End Sub

#End Region

#Region "Allotment Searches"

	Private Sub chbAllotments_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbAllotments.CheckedChanged

		' Allotment searches use their own type list and take no account or tracking code. The
		' account is reset to the blank entry and disabled, and the tracking field is cleared and
		' made read-only, so Search stores account 0 and an empty tracking pattern.
		If chbAllotments.Checked Then
			' type manual, manual w/inc, auto
			cmbType.Items.Clear()
			Dim tempTypes() As String = {"", "Auto", "Manual", "Manual with Income"}
			cmbType.Items.AddRange(tempTypes)

			' no account
			cmbAcct.SelectedIndex = 0
			cmbAcct.Enabled = False

			' no tracking code
			txbTrckFrom.Text = ""
			txbTrckFrom.ReadOnly = True
		Else
			' Clearing Items also drops any selected type. The account stays on the blank entry
			' until the user picks another.
			cmbType.Items.Clear()
			cmbType.Items.AddRange(Types)

			cmbAcct.Enabled = True

			txbTrckFrom.ReadOnly = False
		End If

	End Sub

#End Region

End Class
