''' <summary>
''' Shows a modal password prompt for one version and reports the outcome through DialogResult: OK
''' when the typed text equals the password GetPassword returns for DesiredVers over the shared
''' connection, or Retry when the user wants another version. The version and the connection come
''' only through the constructor, and both the check and the password change dialog reuse them.
''' </summary>
Public Class PasswordEntry

    Private DBConnection As OleDb.OleDbConnection
    Private DesiredVers As String
    Friend DiffVers As String

    Public Sub New(ByVal DVers As String, ByVal DBConn As OleDb.OleDbConnection)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        DesiredVers = DVers
        DBConnection = DBConn

    End Sub

    Private Sub PasswordEntry_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.txbVersion.Text = DesiredVers

    End Sub

    Private Sub cbtOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtOK.Click

        Dim Current As String

        ' The password is fetched again on each click, so a change made through cbtChangePass
        ' takes effect at once.
        Current = GetPassword(DesiredVers, DBConnection)

        If Current = txbPassword.Text Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        Else
            MsgBox("Incorrect password.", MsgBoxStyle.Critical, "Invalid password")
            txbPassword.Focus()
        End If


    End Sub

    Private Sub cbtExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtExit.Click

        ' End stops the whole application right after this line, so no caller ever receives the
        ' Cancel result.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        End

    End Sub

    Private Sub cbtChangeVers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtChangeVers.Click

        Me.DialogResult = DialogResult.Retry
        Me.Close()

    End Sub

    Private Sub cbtChangePass_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtChangePass.Click

        ' The current password must be entered first, so only someone who knows it can open the
        ' change dialog.
        If GetPassword(DesiredVers, DBConnection) <> txbPassword.Text Then
            MsgBox("Enter the current password before changing it.", MsgBoxStyle.Critical, "Invalid password")
            txbPassword.Focus()
            Exit Sub
        End If

        Using PassForm As New TelleVia.PasswordChange(DesiredVers, DBConnection)
            PassForm.ShowDialog()
        End Using
        txbPassword.Focus()

    End Sub

    Private Sub txbPassword_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txbPassword.GotFocus
        ' This event handler will select
        ' the contents of the text box when it is entered.

        txbPassword.SelectAll()
    End Sub

End Class
