Public Class PasswordChange

    Dim SelVersion As String
    Dim DBConnection As OleDb.OleDbConnection

    Public Sub New(ByVal SelVer As String, ByVal DBConn As OleDb.OleDbConnection)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        SelVersion = SelVer
        DBConnection = DBConn

    End Sub

    Private Sub PasswordChange_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Text = "Change Password -- " & SelVersion

    End Sub

    Private Sub cbtSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtSave.Click
        Dim BadChars() As Char = "`~!@#$%^&*()=+[{]}\|;:,<.>/?"" '".ToCharArray

        If Me.txbNew.Text.LastIndexOfAny(BadChars) > -1 Then
            MsgBox("Password cannot include spaces or any of the following characters: `~!@#$%^&*()=+[{]}\|;:,<.>/?"" '", MsgBoxStyle.Exclamation, "Invalid entry")
            Me.txbNew.Focus()
            Exit Sub
        End If

        If Me.txbNew.Text = Me.txbReentry.Text Then
            Call SavePassword(SelVersion, DBConnection, Me.txbNew.Text)
            Me.DialogResult = DialogResult.OK
            Me.Close()

        Else
            MsgBox("Passwords do not match", MsgBoxStyle.Exclamation, "Invalid entry")
            Me.txbNew.Focus()
        End If

    End Sub


    Private Sub cbtCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtCancel.Click

        Me.Close()

    End Sub

    Private Sub txbNew_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txbNew.GotFocus
        ' This event handler will select
        ' the contents of the text box when it is entered.

        txbNew.SelectAll()
    End Sub

    Private Sub txbReentry_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txbReentry.GotFocus
        ' This event handler will select
        ' the contents of the text box when it is entered.

        txbReentry.SelectAll()
    End Sub

    Private Sub txbNew_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txbNew.KeyDown

        If e.KeyCode = Keys.Enter Then
            txbReentry.Focus()
        End If

    End Sub

    Private Sub txbReentry_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txbReentry.KeyDown

        If e.KeyCode = Keys.Enter Then
            cbtSave.PerformClick()
        End If

    End Sub

End Class
