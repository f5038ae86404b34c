' Asks the user to confirm deleting the version passed to the constructor by typing its password.
' OK compares the entry with what GetPassword returns for that version on the given connection. It
' closes with DialogResult OK only on a match; otherwise it shows a warning and keeps the dialog
' open. Cancel just closes the form.
Option Strict Off
Option Explicit On 
Imports ADODB

Public Class DeleteVers
    Inherits System.Windows.Forms.Form

    Private DelVersion As String
    ''' <summary>
    ''' Passed on to GetPassword when the password is checked.
    ''' </summary>
    Private DBConnection As System.Data.OleDb.OleDbConnection
    ' ----------------------------------------------------------------------------------------
    Sub New(ByVal DVers As String, ByVal DBConn As System.Data.OleDb.OleDbConnection)

        MyBase.New()
        InitializeComponent()
        DelVersion = DVers
        DBConnection = DBConn

    End Sub

    Private Sub DeleteVers_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        txbVersion.Text = DelVersion
        lblWarning.Text = "Are you sure you want to delete this version?" & ControlChars.Lf & ControlChars.Lf & "All records of the version will be deleted from your files." & ControlChars.Lf & "The database will moved to the system recycle bin."

    End Sub

    Private Sub cbtOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtOK.Click

        ' Check password is correct.
        Dim VersionPassword As String = GetPassword(DelVersion, DBConnection)

        ' Compare with user entered password.
        If VersionPassword = txbPassword.Text Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        Else
            MsgBox("Incorrect password.", MsgBoxStyle.Critical, "Invalid password")
            ' Focus returns to the password box, whose GotFocus handler selects the old entry so
            ' the next typing replaces it.
            txbPassword.Focus()                                         ' Pass focus to the password field.
        End If


    End Sub

    Private Sub cbtCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtCancel.Click

        Me.Close()

    End Sub

    Private Sub txbPassword_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txbPassword.KeyDown

        If e.KeyCode = Keys.Enter Then
            ' Enter submits through the OK button's click handler, so it runs the same password
            ' check.
            cbtOK.PerformClick()
        End If

    End Sub

    Private Sub txbPassword_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txbPassword.GotFocus

        txbPassword.SelectAll()

    End Sub

End Class
