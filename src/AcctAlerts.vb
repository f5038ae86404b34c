''' <summary>
''' Displays account and balance text, supplied through GetInput, in two labels when the form loads,
''' with a tooltip on the balance label.
''' </summary>
Public Class AcctAlerts
    Dim Accounts As String
    Dim Balances As String
    Dim tips As New ToolTip

    ''' <summary>
    ''' Call this before showing the form, because the Load handler copies the stored strings into
    ''' the labels only once.
    ''' </summary>
    Friend Sub GetInput(ByVal Acts As String, ByVal Bals As String)
        Accounts = Acts
        Balances = Bals
    End Sub

    Private Sub AcctAlerts_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        lblAccount.Text = Accounts
        lblBalance.Text = Balances
        tips.SetToolTip(Me.lblBalance, "Low balance alerts are defined in" & vbCr & "the Account Edit window (in Account Manager).")
    End Sub
End Class
