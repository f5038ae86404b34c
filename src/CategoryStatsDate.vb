Imports System.Data.OleDb
Imports ADODB
Imports ADOX
Public Class CategoryStatsDate
    ''' <summary>
    ''' Only seeds the text box; the chosen date is left in txbDate.Text for the caller.
    ''' </summary>
    Private PromptDate As Date

    Public Sub New(ByVal PrDate As Date)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        PromptDate = PrDate
    End Sub
    Private Sub cbtCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtCancel.Click
        '--------------------------
        'Cancel, set flag and exit
        '--------------------------

        Me.DialogResult = DialogResult.Cancel
        Me.Close()
        Exit Sub
    End Sub

    Private Sub cbtOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtOK.Click

        '------------------------------------
        'Check date entered
        '------------------------------------
        Dim EnteredDate As Date
        If IsDate(txbDate.Text) Then
            ' Rewrites the entry in the same format used on load, so the caller always reads
            ' the short date format.
            EnteredDate = CDate(txbDate.Text).Date
            txbDate.Text = Format(EnteredDate, "d")
        Else
            MsgBox("You must enter a valid date.", , "Invalid entry")
            txbDate.Focus()
            Exit Sub
        End If
        ' The entered date is compared with today, and today itself is accepted.
        If EnteredDate <= Today Then
            Me.DialogResult = DialogResult.OK
            Me.Close()
            Exit Sub
        Else
            MsgBox("Date must be in the past", , "Invalid entry")
            txbDate.Focus()
            Exit Sub
        End If

    End Sub

    Private Sub CategoryStatsDate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '-----------------------------------
        'Initialize the date entry text box
        '-----------------------------------

        txbDate.Text = Format(PromptDate, "d")

    End Sub

    '-----------------------------------------------------
    'Visual enhancement to show all the text when focus is gained
    '-----------------------------------------------------

    Private Sub txbDate_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txbDate.GotFocus
        ' Selecting everything lets typing replace the prefilled date.
        txbDate.SelectAll()
    End Sub
End Class
