' Modal dialog that shows the chosen account and asks whether to archive or delete it, reporting
' the choice through ArchiveAct together with an OK result.
Option Explicit On
Option Strict On

Public Class DelOrArchAct

    Private SelectedActName As String
    ''' <summary>
    ''' Only Continue sets this, so the caller should read it only after an OK result: true means
    ''' archive, false means delete.
    ''' </summary>
    Friend ArchiveAct As Boolean

    Public Sub New(ByVal SelName As String)
        MyBase.New()
        InitializeComponent()
        ' Stored here and copied into the text box on Load.
        SelectedActName = SelName
    End Sub

    Private Sub DeleteorArchive_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txbAccount.Text = SelectedActName
        lblArchive.Text = "- This will allow you to continue to display the historical ledger for this account, but you will not be able to post transactions to it."
        lblDelete.Text = "- This will delete all links and references to this account.  Existing transactions will simply be labeled as Checking or Credit with no specific account reference.  If the account balance is not zero, this will reduce (if checking) or increase (if credit) Current Assets in budget reconciliation."
    End Sub
    Private Sub cbtCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtCancel.Click
        ' Cancel leaves ArchiveAct untouched.
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    Private Sub cbtContinue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtContinue.Click
        ' Anything other than the archive button being checked, including neither button, counts
        ' as delete.
        If rbtArchive.Checked Then
            ArchiveAct = True
        Else
            ArchiveAct = False
        End If
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
