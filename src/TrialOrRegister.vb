''' <summary>
''' Shows a trial-status dialog that lets the user continue the trial or request a license. The
''' caller passes its remaining trial days through GetInput before the form loads. Load compares
''' that figure with an extra 15-day period counted from a stored upgrade date, then picks one of
''' three messages, resizes the form and sets Expired. Continue, or an OK from the license entry
''' form, closes this form with OK.
''' </summary>
Public Class TrialOrRegister
    Friend Expired As Boolean
    ''' <summary>
    ''' Stays 0 unless GetInput runs before Load, and 0 sends Load to the expired branch.
    ''' </summary>
    Private DaysLft As Integer
    Private PromoCode As String

    Friend Sub GetInput(ByVal DaysLeft As Integer)
        DaysLft = DaysLeft
    End Sub

    Private Sub TrialOrRegister_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim DaysLeft As Integer

        ' PromoCode is set only here, so the license entry form always receives this string.
        PromoCode = "None"

        'Determine if second trial or overtime has expired
        'And display messages accordingly
        If IsDate(ReadSettingsFile("UpgrDate", "", 3, pblConfigFile)) Then
            ' An upgrade 3 days ago gives 15 - 3 = 12, and the count goes negative after 15 days;
            ' a missing or non-date setting gives 0.
            DaysLeft = 15 - Today.Subtract(CType(ReadSettingsFile("UpgrDate", "", 3, pblConfigFile), Date)).Days
        Else
            DaysLeft = 0
        End If
        If DaysLft > 0 Then
            lblDaysLeft.Text = "There are " & DaysLft & " days left in your trial period" & _
                                "." & ("  Do you want to continue with the trial or " & _
                                                        "request a permanent license?") & _
                                vbLf & vbLf & "There is no charge to request a license, but " & _
                                                        "donations are welcome."
            lblSpecial.Visible = False
            lblBuyNow.Visible = False
            lblExpiration.Visible = False
            Me.Height = 270
            Expired = False
        ElseIf DaysLft < -15 And DaysLeft > 0 Then
            ' Reached when the caller's count is below -15 and the extra period still runs, e.g.
            ' DaysLft -20 with DaysLeft 12; a count from -15 to 0 falls to the expired branch.
            lblDaysLeft.Text = "Your original trial period has already expired, but w" & _
                                                        "e appreciate you returning to try this new versio" & _
                                                        "n.  You are welcome to test it without a license " & _
                                                        "for 15 days.  There is no charge to request a lic" & _
                                                        "ense, but donations are welcome." & _
                                vbLf & vbLf & _
                                                        "There are " & DaysLeft & " days left in this " & _
                                                        "extra trial period." & (vbLf & vbLf & "If you have any questions, pl" & _
                                                        "ease contact us through the website support form " & _
                                                        "at http://www.homeledger.example.")
            lblSpecial.Visible = False
            lblBuyNow.Visible = False
            lblExpiration.Visible = False
            Me.Height = 335
            Expired = False
        Else
            ' With Continue disabled, only an OK from the license entry form closes this form with
            ' OK.
            cbtContinue.Enabled = False
            lblDaysLeft.Text = "Your trial period has expired.  You must request a pe" & _
                                                        "rmanent license to continue using the application." & _
                                                        "  There is no charge to request a license, but do" & _
                                                        "nations are welcome." & _
                                vbLf & vbLf & _
                                                        "If you think you are getting this message in erro" & _
                                                        "r, please contact us through the website support " & _
                                                        "form at http://www.homeledger.example."
            lblSpecial.Visible = False
            lblBuyNow.Visible = False
            lblExpiration.Visible = False
            Me.Height = 300
            Expired = True
        End If
    End Sub

    Private Sub cbtContinue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtContinue.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub cbtRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtRegister.Click
        Dim NewLicense As New LicenseEntry

        NewLicense.GetInput(PromoCode)
        NewLicense.ShowDialog()
        ' Any result other than OK leaves Expired unchanged and keeps this form open.
        If NewLicense.DialogResult = Windows.Forms.DialogResult.OK Then
            Expired = False
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Function GeneratePromoCode(ByVal Prc As String) As String
        'Promo codes:
        'A,B,C,D,E:  Generated by this routine, unit locked, expire 5 days
        '            Display in this module and in Order Entry
        'F,G,H:      Currently Not Used; Generated by this routine,
        '            unit locked, no expiration, display in Order Entry
        '            and Order Form
        'Get the initialization date from the Registry or text file
        Dim InitDate As Date = ReadSettingsFile("InitDate", "", 3, pblConfigFile)
        Dim PC As String

        ' Each character is a code-point shift. The two year digits get +17, so digit '0' (48)
        ' becomes 'A'; Prc characters 1 and 2 get +20; the month gets +70, so 1 gives 'G' and 12
        ' gives 'R'; Prc characters 4 and 5 get +30. Prc needs at least six characters.
        PC = Chr(AscW(Format$(InitDate, "yy").ToString.Chars(0)) + 17) & _
             Chr(AscW(Format$(InitDate, "yy").ToString.Chars(1)) + 17) & _
             Chr(AscW(Prc.Chars(1)) + 20) & Chr(AscW(Prc.Chars(2)) + 20) & _
             Chr(InitDate.Month + 70) & Chr(AscW(Prc.Chars(4)) + 30) & _
             Chr(AscW(Prc.Chars(5)) + 30)
        ' Days 1 to 26 map to 'A' to 'Z' (26 + 64 = 90). Days 27 to 31 map to '1' to '5' (27 + 22
        ' = 49).
        If InitDate.Day > 26 Then
            PC &= Chr(InitDate.Day + 22)
        Else
            PC &= Chr(InitDate.Day + 64)
        End If

        GeneratePromoCode = PC
    End Function
End Class
