' Modal prompt for one account's OFX password; GetInput must set the account name before the form
' loads, because Load builds the instruction text from it.
Imports System.Windows.Forms

Public Class OFXPasswordEntry
    Dim ActName As String

    Friend Sub GetInput(ByVal ActNm As String)
        ActName = ActNm
    End Sub
    Private Sub OFXPasswordEntry_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblInstructions.Text = "Enter your Open Financial Exchange password for " & ActName
    End Sub
    Private Sub cbtOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtOK.Click
        ' An empty box keeps the dialog open, so an OK result always comes with some password
        ' text.
        If txbPsw.Text = "" Then
            MsgBox("No password entered.", MsgBoxStyle.Critical, "Missing entry")
            txbPsw.Focus()
            Exit Sub
        End If
        DialogResult = DialogResult.OK
        Me.Close()
    End Sub
    Private Sub cbtCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtCancel.Click
        DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub
    ''' <summary>
    ''' Selecting all on focus lets a new entry replace the previous one in a single keystroke.
    ''' </summary>
    Private Sub txbPsw_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txbPsw.GotFocus
        txbPsw.SelectAll()
    End Sub
End Class
