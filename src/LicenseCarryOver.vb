''' <summary>
''' Collects a numeric registration key and a license typed as four five-character blocks, validates
''' the input, and asks CheckLicense whether the pair is valid. On success it writes the Seal,
''' ValCode and License settings to the config file and closes with DialogResult OK, while the
''' cancel button closes with Cancel. Entry moves block to block: a block that reaches five
''' characters sends focus onward, the last one to the Enter button. Each field selects its whole
''' text on focus, so typing replaces it.
''' </summary>
Public Class LicenseCarryOver

    Private Sub cbtEnter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtEnter.Click

        ' Make sure valid registration key is entered

        If IsNumeric(txbRegKey.Text) = False Then
            MsgBox("The registration key must be a numeric value.", MsgBoxStyle.Critical, "Missing information")
            txbRegKey.Focus()
            Exit Sub
        End If

        ' Make sure valid license is entered

        If txbNum1.Text = "" Or txbNum2.Text = "" Or txbNum3.Text = "" Or txbNum4.Text = "" Then
            MsgBox("You must enter the license number in each block", MsgBoxStyle.Critical, "Missing information")
            txbNum1.Focus()
            Exit Sub
        End If

        ' Empty blocks were already rejected above, so this catches short or long blocks; focus
        ' returns to the first block whichever block is wrong.
        If txbNum1.Text.Length <> 5 Or txbNum2.Text.Length <> 5 Or txbNum3.Text.Length <> 5 Or txbNum4.Text.Length <> 5 Then
            MsgBox("You must enter 5 characters in each block", MsgBoxStyle.Critical, "Missing information")
            txbNum1.Focus()
            Exit Sub
        End If

        Dim strLicenseTemp As String
        ' Blocks 12345, ABCDE, 11111 and 22222 join as "12345-ABCDE-11111-22222"; this one string
        ' is both checked and stored.
        strLicenseTemp = txbNum1.Text & "-" & txbNum2.Text & "-" & txbNum3.Text & "-" & txbNum4.Text

        If CheckLicense(txbRegKey.Text, strLicenseTemp) = True Then
            ' The settings are written only after CheckLicense passes, so a rejected entry leaves
            ' the config file untouched by this form.
            UpdateSettingsFile("Seal", "", "TRUE", 3, False, PublicVariables.pblConfigFile)
            UpdateSettingsFile("ValCode", "", txbRegKey.Text, 3, False, PublicVariables.pblConfigFile)
            UpdateSettingsFile("License", "", strLicenseTemp, 3, False, PublicVariables.pblConfigFile)
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Else
            MsgBox("Invalid license or registration key", MsgBoxStyle.Critical, "Invalid entry")
            txbNum1.Focus()
        End If
    End Sub

    Private Sub cbtCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub txbNum1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txbNum1.TextChanged
        ' The test is for exactly five characters, so focus moves only when the block becomes
        ' full.
        If txbNum1.Text.Length = 5 Then
            txbNum2.Focus()
        End If
    End Sub

    Private Sub txbNum2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txbNum2.TextChanged
        If txbNum2.Text.Length = 5 Then
            txbNum3.Focus()
        End If
    End Sub

    Private Sub txbNum3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txbNum3.TextChanged
        If txbNum3.Text.Length = 5 Then
            txbNum4.Focus()
        End If
    End Sub

    Private Sub txbNum4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txbNum4.TextChanged
        If txbNum4.Text.Length = 5 Then
            cbtEnter.Focus()
        End If
    End Sub

    Private Sub txbNum1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txbNum1.GotFocus
        ' This also runs when auto-advance moves focus here, so existing text in the next block is
        ' highlighted for overwriting.
        txbNum1.SelectAll()
    End Sub

    Private Sub txbNum2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txbNum2.GotFocus
        txbNum2.SelectAll()
    End Sub

    Private Sub txbNum3_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txbNum3.GotFocus
        txbNum3.SelectAll()
    End Sub

    Private Sub txbNum4_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txbNum4.GotFocus
        txbNum4.SelectAll()
    End Sub

    Private Sub txbRegKey_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txbRegKey.GotFocus
        txbRegKey.SelectAll()
    End Sub
End Class
