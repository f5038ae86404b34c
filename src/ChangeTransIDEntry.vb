' Collects a transaction ID in a dialog. The constructor seeds TID and Load shows it in the box.
' OK checks the entry with IsTransID, stores it back into TID and closes with OK. The caller reads
' TID after an OK result.
Imports System.Data.OleDb
Imports ADODB
Imports ADOX
Public Class ChangeTransIDEntry
    ''' <summary>
    ''' Friend so the caller can read it after the dialog closes; it holds the starting ID, then the
    ''' accepted entry.
    ''' </summary>
    Friend TID As Integer

    Public Sub New(ByVal TrID As Integer)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        TID = TrID
    End Sub

    Private Sub ChangeTransIDEntry_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A zero or negative starting ID leaves the box empty.
        If TID > 0 Then
            txbTransID.Text = TID.ToString()
        End If
    End Sub

    Private Sub cbtOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtOK.Click

        '-----------------------------------------------------
        'Make sure data entry is OK
        '-----------------------------------------------------

        If IsTransID(txbTransID.Text) Then
            ' The text is converted to Integer implicitly, after IsTransID has accepted it.
            TID = txbTransID.Text
            Me.DialogResult = DialogResult.OK
            Me.Close()
            Exit Sub
        Else
            ' The dialog stays open and TID keeps its previous value.
            MsgBox("You must enter a numeric transaction ID", vbExclamation, "Invalid ID")
            txbTransID.Focus()
            Exit Sub
        End If

    End Sub

    Private Sub cbtCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtCancel.Click

        '-----------------------------------------------------
        'Cancel, return with Cancel code
        '-----------------------------------------------------

        Me.DialogResult = DialogResult.Cancel
        Me.Close()
        Exit Sub

    End Sub

    Private Sub txbTransID_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txbTransID.GotFocus
        txbTransID.SelectAll()
    End Sub

    Private Sub txbTransID_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txbTransID.KeyDown
        ' Enter goes through the same check as clicking OK.
        If e.KeyCode = Keys.Enter Then
            cbtOK.PerformClick()
        End If
    End Sub
End Class
