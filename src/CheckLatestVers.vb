Public Class CheckLatestVers

    ''' <summary>
    ''' A FALSE CheckVers is reset to TRUE as soon as the form loads, so only the Later button can
    ''' store FALSE again. Closing any other way leaves the check enabled.
    ''' </summary>
    Private Sub CheckLatestVers_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'If the version check is switched off in the Config file, tick the 'Don't show this message again' checkbox.
        If ReadSettingsFile("CheckVers", "", 3, pblConfigFile) = "FALSE" Then
            Me.chbDontAsk.Checked = True 'Show the 'Don't show this message again' checkbox as ticked.
            UpdateSettingsFile("CheckVers", "", "TRUE", 3, False, pblConfigFile) 'Enable version check again.
        End If
    End Sub
    
    ''' <summary>
    ''' Also runs on Enter, as this is the AcceptButton.
    ''' </summary>
    Private Sub cbtAutocheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtAutocheck.Click

        'If the option 'check automatically' button is pressed, initiate an update check and enable the AutoCheckVers option for future version checks.
        UpdateSettingsFile("AutoChkVers", "", "TRUE", 3, False, pblConfigFile)

        CheckForUpgrades()
        'Close this form
        Me.Close()

    End Sub

    Private Sub cbtCheckNow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtCheckNow.Click

        'If the 'check now' button is pressed, initiate an update check.
        CheckForUpgrades()

        Me.Close()
    End Sub

    ''' <summary>
    ''' Writes no setting, so LastVrsCheck keeps its earlier value.
    ''' </summary>
    Private Sub cbtTomorrow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtTomorrow.Click

        Me.Close()
    End Sub

    ''' <summary>
    ''' Also runs on Escape, as this is the CancelButton. The title bar close button skips it.
    ''' </summary>
    Private Sub cbtLater_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtLater.Click
        'When this form is closed by pressing 'Later', make sure that version check is not initiated until tomorrow.
        UpdateSettingsFile("LastVrsCheck", "", Today.ToString, 3, False, pblConfigFile) 'Configure so that a check is made only from tomorrow.

        If chbDontAsk.Checked = True Then
            'If the user checks the 'dont ask again' option, do not show this form again
            UpdateSettingsFile("CheckVers", "", "FALSE", 3, False, pblConfigFile) 'Disable check version.
        End If
        Me.Close()
    End Sub
End Class
