Public Class Calculator

    'Value shown in the display when the user clicks OK
    Friend AcceptedVal As Decimal
    Dim Accum As Decimal            'running result, as on a pocket calculator
    Dim PendingOp As String = ""    'operator waiting for its second number
    Dim NewEntry As Boolean = True  'the next digit starts a new number
    Dim Errored As Boolean          'the display shows an error until Clear or a digit

    Private Sub Digit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtDigit0.Click, cbtDigit1.Click, _
    cbtDigit2.Click, cbtDigit3.Click, cbtDigit4.Click, cbtDigit5.Click, cbtDigit6.Click, cbtDigit7.Click, cbtDigit8.Click, cbtDigit9.Click, cbtPoint.Click
        Dim d As String = CType(sender, Button).Text
        If Errored Then cbtClear.PerformClick()
        If NewEntry Then txbDisplay.Text = "0" : NewEntry = False
        If d = cbtPoint.Text Then
            If Not txbDisplay.Text.Contains(d) Then txbDisplay.Text &= d
        ElseIf txbDisplay.Text = "0" Then
            txbDisplay.Text = d
        ElseIf txbDisplay.Text.Length < 16 Then
            txbDisplay.Text &= d
        End If
    End Sub

    Private Sub Operator_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtAdd.Click, cbtSubtract.Click, _
    cbtMultiply.Click, cbtDivide.Click, cbtEquals.Click
        If Errored Then Exit Sub
        ' An operator pressed right after another one only replaces it; otherwise the waiting operation
        ' is applied to the running result. Example: 12.5 + 7.25 x 2 = gives 39.5.
        If Not NewEntry Or PendingOp = "" Or sender Is cbtEquals Then
            Try
                Select Case PendingOp
                    Case "+" : Accum = Accum + CDec(txbDisplay.Text)
                    Case "-" : Accum = Accum - CDec(txbDisplay.Text)
                    Case "*" : Accum = Accum * CDec(txbDisplay.Text)
                    Case "/" : Accum = Accum / CDec(txbDisplay.Text)
                    Case Else : Accum = CDec(txbDisplay.Text)
                End Select
                txbDisplay.Text = Accum.ToString("0.##########")
            Catch ex As DivideByZeroException
                ' Division by zero shows an error instead of a crash.
                txbDisplay.Text = "Error: division by 0"
                Errored = True
            End Try
        End If
        PendingOp = If(sender Is cbtEquals, "", CType(sender, Button).Tag)
        NewEntry = True
    End Sub

    Private Sub cbtClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtClear.Click
        txbDisplay.Text = "0" : Accum = 0 : PendingOp = "" : NewEntry = True : Errored = False
    End Sub

    Private Sub CalcCapture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CalcCapture.Click
        ' A number typed after an operator is worked out first, so 19.99 x 3 OK captures 59.97.
        If PendingOp <> "" And Not NewEntry Then cbtEquals.PerformClick()
        If Errored Then Exit Sub
        AcceptedVal = CDec(txbDisplay.Text)
        DialogResult = Windows.Forms.DialogResult.OK
        Close()
    End Sub

    Private Sub cbtCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtCancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Close()
    End Sub

    Private Sub Calculator_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Keys work as the buttons do; both . and , enter the decimal separator.
        Select Case e.KeyChar
            Case "0"c To "9"c : CType(Controls("cbtDigit" & e.KeyChar), Button).PerformClick()
            Case "."c, ","c : cbtPoint.PerformClick()
            Case "+"c : cbtAdd.PerformClick()
            Case "-"c : cbtSubtract.PerformClick()
            Case "*"c, "x"c, "X"c : cbtMultiply.PerformClick()
            Case "/"c : cbtDivide.PerformClick()
            Case "="c : cbtEquals.PerformClick()
            Case "c"c, "C"c : cbtClear.PerformClick()
            Case Else : Exit Sub
        End Select
        e.Handled = True
    End Sub

    Private Sub Calculator_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' The number pad's keys are taken by their key code, since Mono started without an X input method
        ' gives them no character; the character that may follow is then suppressed.
        If e.KeyCode < Keys.NumPad0 Or e.KeyCode > Keys.Divide Then Exit Sub
        Calculator_KeyPress(sender, New KeyPressEventArgs("0123456789*+,-./"(e.KeyCode - Keys.NumPad0)))
        e.SuppressKeyPress = True
    End Sub

    Private Sub Calculator_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        cbtPoint.Text = Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
        txbDisplay.Text = "0"
    End Sub

End Class
