''' <summary>
''' Shows passed-in category and balance text on the form: GetInput must run before the form loads,
''' because the Load handler copies the stored strings into the labels and adds a tooltip to the
''' balance label.
''' </summary>
Public Class CategAlerts

    Dim Categories As String
    Dim Balances As String
    Dim tips As New ToolTip()
    Friend Sub GetInput(ByVal Cats As String, ByVal Bals As String)
        Categories = Cats
        Balances = Bals
    End Sub

    Private Sub CategAlerts_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblCategory.Text = Categories
        lblBalance.Text = Balances
        tips.SetToolTip(lblBalance, "Low balance alerts are defined in" & Chr(13) & "the Category Edit window (in Budget Manager).")
    End Sub

End Class
