''' <summary>
''' Asks for a date range, prefilled with the year ending today. It closes with OK only when both
''' boxes hold valid dates, neither is after today, and the start is no later than the end.
''' Otherwise it shows a message and returns focus to the start box.
''' </summary>
Public Class HistoryDates
    Private Sub HistoryDates_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The "d" format is the current culture's short date pattern, which IsDate and CDate later
        ' read back.
        txbDateTo.Text = Format(Today, "d")
        txbDateFrom.Text = Format(Today.AddYears(-1), "d")
    End Sub
    Private Sub cbtOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtOK.Click
        If IsDate(txbDateFrom.Text) = True Then
            ' A valid entry is rewritten in the short date format, so the box shows the date as it was parsed.
            txbDateFrom.Text = Format(CDate(txbDateFrom.Text), "d")
        Else
            MsgBox("You must enter a valid date.", MsgBoxStyle.OkOnly, "Invalid entry")
            txbDateFrom.Focus()
            Exit Sub
        End If
        If IsDate(txbDateTo.Text) = True Then
            txbDateTo.Text = Format(CDate(txbDateTo.Text), "d")
        Else
            MsgBox("You must enter a valid date.", MsgBoxStyle.OkOnly, "Invalid entry")
            txbDateTo.Focus()
            Exit Sub
        End If
        ' Both dates must be today or earlier, and the start no later than the end, before the dialog closes with OK.
        If CDate(txbDateFrom.Text) <= Today And CDate(txbDateTo.Text) <= Today And CDate(txbDateFrom.Text) <= CDate(txbDateTo.Text) Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        ElseIf CDate(txbDateFrom.Text) <= Today And CDate(txbDateTo.Text) <= Today Then
            MsgBox("The start date must not be after the end date", MsgBoxStyle.OkOnly, "Invalid entry")
            txbDateFrom.Focus()
        Else
            MsgBox("Dates must be in the past", MsgBoxStyle.OkOnly, "Invalid entry")
            txbDateFrom.Focus()
            Exit Sub
        End If
    End Sub
    Private Sub cbtCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    ''' <summary>
    ''' Selecting all on focus, including the Focus calls after a rejected entry, lets the user type
    ''' over the old text at once.
    ''' </summary>
    Private Sub txbDateFrom_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txbDateFrom.GotFocus
        txbDateFrom.SelectAll()
    End Sub
    Private Sub txbDateTo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txbDateTo.GotFocus
        txbDateTo.SelectAll()
    End Sub
End Class
