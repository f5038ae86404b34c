''' <summary>
''' Lets the user view and edit a starting cash amount as currency: the constructor keeps the given
''' value, Load displays it, and leaving the box or pressing Enter or Tab reformats the typed text.
''' </summary>
Public Class InitCash
    Dim CashBal As Decimal

    Public Sub New(ByVal Cs As Decimal)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        CashBal = Cs

    End Sub
    Private Sub InitCash_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txbCash.Text = Format(CashBal, "c")
    End Sub

    Private Sub txbCash_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txbCash.Leave
        ' Empty text counts as zero, while non-numeric text stays as typed after the warning.
        If txbCash.Text = "" Then
            txbCash.Text = Format(0, "c")
        ElseIf IsNumeric(txbCash.Text) = True Then
            ' For example, 1234.5 shows as $1,234.50 under a US culture.
            txbCash.Text = Format(CDec(txbCash.Text), "c")
        Else
            MsgBox("Cash must be a numerical value.", vbCritical, "Invalid Cash")
            Exit Sub
        End If
    End Sub
    Private Sub txbCash_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txbCash.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Tab Then
            If txbCash.Text = "" Then
                txbCash.Text = Format(0, "c")
            ElseIf IsNumeric(txbCash.Text) = True Then
                txbCash.Text = Format(CDec(txbCash.Text), "c")
            Else
                MsgBox("Cash must be a numerical value.", vbCritical, "Invalid Cash")
                Exit Sub
            End If
            ' Reached only for empty or numeric input, because the invalid branch exits first.
            Me.txbCash.SelectAll()
        End If
    End Sub

End Class
