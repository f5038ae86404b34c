''' <summary>
''' Collects a license number typed in four five-character blocks and, when CheckLicense accepts it
''' against the stored validation code, records it in the config file. On load the form checks for
''' an existing seal, reads the validation code and trims it to at most four characters. It hides
''' the promotion labels when no promo code was passed through GetInput, so GetInput must be called
''' before the form is shown. The same trimmed code feeds both the purchase web page and the license
''' check. The dialog closes with OK after a successful entry or a carried-over license, and with
''' Cancel when the user declines or cancels.
''' </summary>
Public Class LicenseEntry

    Private ValCode As String
    Private PromoCode As String
    Private Tips As New ToolTip

    Friend Sub GetInput(ByVal PrCode As String)
        ' Stores the code that Load reads; "None" or an empty string hides the promotion labels
        ' and shrinks the form.
        PromoCode = PrCode
    End Sub

    Private Sub LicenseEntry_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' A stored seal of "TRUE" marks an accepted license, so declining the replacement sets
        ' Cancel and closes the dialog.
        If ReadSettingsFile("Seal", "", 3, pblConfigFile) = "TRUE" Then
            If MsgBox("You already have a valid license on file.  Are you sure you want to " & _
             "enter a new license?  This will invalidate your existing license.", MsgBoxStyle.YesNo, _
             "Already licensed") = MsgBoxResult.No Then
                DialogResult = Windows.Forms.DialogResult.Cancel
                Me.Close()
            End If
        End If

        ValCode = ReadSettingsFile("ValCode", "", 3, pblConfigFile)
        ' Only the first four characters are shown and used. For example, a stored "ABCDEF"
        ' becomes "ABCD", while a shorter value stays as it is.
        If ValCode.Length > 4 Then ValCode = ValCode.Substring(0, 4)

        If PromoCode = "None" Or PromoCode = "" Then
            lblYourPromotion.Visible = False
            lblPromoCode.Visible = False
            ' Shrinks the form by 25 pixels to close the gap left by the two hidden labels.
            Me.Height = Me.Height - 25
        Else
            lblPromoCode.Text = PromoCode
        End If

        lblVCode.Text = ValCode

        Tips.SetToolTip(cbtCopyLicense, "Click here if you already have a license and are installing 3D Budget on a second computer.")
        Tips.AutomaticDelay = 300
        Tips.AutoPopDelay = 10000

    End Sub

    Private Sub cbtToWeb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtToWeb.Click

        Dim AppVer = ReadSettingsFile("AppVers", "", 3, pblConfigFile)

        ' Label visibility set in Load picks the page, so only the promotion page receives the
        ' promo code.
        If lblPromoCode.Visible = True Then
            System.Diagnostics.Process.Start("http://www.vendor-site.example/purchase_promotion.shtml?code=" & _
            ValCode & "&promocode=" & PromoCode & "&appvers=" & AppVer)
        Else
            System.Diagnostics.Process.Start("http://www.vendor-site.example/license.shtml?code=" & _
            ValCode & "&appvers=" & AppVer)
        End If

    End Sub

    Private Sub cbtEnter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtEnter.Click

        ' Empty blocks get their own message before the length rule below, which would also reject
        ' them.
        If txbNum1.Text = "" Or txbNum2.Text = "" Or txbNum3.Text = "" Or txbNum4.Text = "" Then
            MsgBox("You must enter the license number in each block", MsgBoxStyle.Critical, "Missing information")
            txbNum1.Focus()
            Exit Sub
        End If

        If txbNum1.Text.Length <> 5 Or txbNum2.Text.Length <> 5 Or txbNum3.Text.Length <> 5 Or txbNum4.Text.Length <> 5 Then
            MsgBox("You must enter 5 characters in each block", MsgBoxStyle.Critical, "Missing information")
            txbNum1.Focus()
            Exit Sub
        End If

        ' Four five-character blocks joined with three dashes always give a 23-character serial.
        Dim SerialNum As String = txbNum1.Text & "-" & txbNum2.Text & "-" & txbNum3.Text & "-" & txbNum4.Text

        ' Seal and License are written only when the check passes, so a rejected number leaves the
        ' stored values unchanged.
        If CheckLicense(ValCode, SerialNum) = True Then
            UpdateSettingsFile("Seal", "", "TRUE", 3, False, pblConfigFile)
            UpdateSettingsFile("License", "", SerialNum, 3, False, pblConfigFile)
            DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Else
            MsgBox("Invalid license number", MsgBoxStyle.Critical, "Invalid entry")
            txbNum1.Focus()
        End If

    End Sub


    Private Sub cbtCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtCancel.Click

        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

    Private Sub txbNum1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txbNum1.TextChanged

        ' A full block moves focus onward, so typing twenty characters fills all four blocks and
        ' lands on the Enter button.
        If txbNum1.Text.Length = 5 Then txbNum2.Focus()

    End Sub

    Private Sub txbNum2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txbNum2.TextChanged

        If txbNum2.Text.Length = 5 Then txbNum3.Focus()

    End Sub

    Private Sub txbNum3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txbNum3.TextChanged

        If txbNum3.Text.Length = 5 Then txbNum4.Focus()

    End Sub

    Private Sub txbNum4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txbNum4.TextChanged

        If txbNum4.Text.Length = 5 Then cbtEnter.Focus()

    End Sub

    Private Sub txbNum1_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txbNum1.GotFocus

        ' Selecting on focus lets new typing replace a block's contents, which matters after a
        ' rejection sends focus back here.
        txbNum1.SelectAll()

    End Sub

    Private Sub txbNum2_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txbNum2.GotFocus

        txbNum2.SelectAll()

    End Sub

    Private Sub txbNum3_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txbNum3.GotFocus

        txbNum3.SelectAll()

    End Sub

    Private Sub txbNum4_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txbNum4.GotFocus

        txbNum4.SelectAll()

    End Sub

    Private Sub cbtCopyLicense_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtCopyLicense.Click

        Dim Form As New LicenseCarryOver
        Form.ShowDialog()

        ' When the carry-over dialog reports OK, this dialog also closes with OK.
        If Form.DialogResult = Windows.Forms.DialogResult.OK Then
            DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If

    End Sub
End Class
