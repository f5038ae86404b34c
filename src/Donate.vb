Public Class Donate

    ''' <summary>
    ''' Closing the dialog without a button leaves asking enabled, because loading resets
    ''' AskDonation to TRUE.
    ''' </summary>
    Private Sub Donate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'set to ask about donations if that option was disabled
        If ReadSettingsFile("AskDonation", "", 3, pblConfigFile) = "FALSE" Then
            UpdateSettingsFile("AskDonation", "", "TRUE", 3, False, pblConfigFile)
        End If
        'remember when the donation was last asked
        UpdateSettingsFile("DonationAsked", "", Today.ToString, 3, False, pblConfigFile)
    End Sub

    Private Sub cbtDonateNow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtDonateNow.Click
        ' Donated is recorded as soon as the page is opened, whether or not a donation is
        ' completed.
        Process.Start("http://www.donations.example/donate.shtml?lic=" & ReadSettingsFile("License", "", 3, pblConfigFile))
        'remember that they donated
        UpdateSettingsFile("Donated", "", "TRUE", 3, False, pblConfigFile)
        'hide donation buttons
        MainScreen.cbtDonate.Visible = False
        MainScreen.tsbDonate.Visible = False
        Me.Close()
    End Sub

    Private Sub cbtLater_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtLater.Click
        UpdateSettingsFile("Donated", "", "FALSE", 3, False, pblConfigFile)
        'set to ask about donations
        UpdateSettingsFile("AskDonation", "", "TRUE", 3, False, pblConfigFile)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Only this button turns asking off, overwriting the TRUE written on load.
    ''' </summary>
    Private Sub cbtNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtNo.Click
        'set it to never ask about donation, ever again
        UpdateSettingsFile("AskDonation", "", "FALSE", 3, False, pblConfigFile)
        Me.Close()
    End Sub

    Private Sub cbtAlready_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtAlready.Click
        'remember that they donated
        UpdateSettingsFile("Donated", "", "TRUE", 3, False, pblConfigFile)
        'hide donation buttons
        MainScreen.cbtDonate.Visible = False
        MainScreen.tsbDonate.Visible = False
        Me.Close()
    End Sub
End Class
