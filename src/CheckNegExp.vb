''' <summary>
''' Confirms posting a negative amount. GetInput must run before the form loads, because the load
''' handler uses the stored type to pick the clarification text. On close, a ticked checkbox saves
''' "No" for WarnNegExpense in the user config file and clears pblWarnNegExp.
''' </summary>
Public Class CheckNegExp

    Private TrType As String

    Friend Sub GetInput(ByVal TType As String)
        TrType = TType
    End Sub

    Private Sub CheckNegExp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.lblMessage.Text = "Are you sure you want to post a negative amount?"

        ' Any other type leaves the clarification label unchanged.
        Select Case TrType
            Case "Expense"
                Me.lblClarification.Text = "For expenses, this would be a refund."
            Case "Income"
                Me.lblClarification.Text = "For income, this would be an income reversal."
            Case "Transfer"
                Me.lblClarification.Text = "For transfers, this is the same as transferring from the target account."
        End Select

    End Sub

    ''' <summary>
    ''' This runs however the dialog is closed, so the choice is saved whichever button was pressed.
    ''' </summary>
    Private Sub CheckNegExp_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If chbDontShow.Checked = True Then
            UpdateSettingsFile("WarnNegExpense", pblVersionName, "No", 3, False, pblUsrConfigFile)
            pblWarnNegExp = False
        End If
    End Sub
End Class
