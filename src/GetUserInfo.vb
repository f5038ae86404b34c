''' <summary>
''' Collects the application owner's name and refuses an empty entry. It then stores that name and a
''' random four-digit code in the config file through UpdateSettingsFile, and closes with OK.
''' </summary>
Public Class GetUserInfo
    Private tips As New System.Windows.Forms.ToolTip
    Private Sub GetUserInfo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        tips.AutomaticDelay = 400
        tips.AutoPopDelay = 10000
    End Sub
    Private Sub cbtContinue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtContinue.Click
        Dim vCode As Integer
        If txbName.Text = "" Then
            MsgBox("You must enter the name of the application owner.", MsgBoxStyle.Critical, "Missing Information")
            txbName.Focus()
            Exit Sub
        End If
        Randomize()
        ' Rnd returns a value in [0,1), so Int yields 1001 to 9999. For example, Rnd = 0.5 gives
        ' Int(4499.5 + 1001) = 5500.
        vCode = CInt(Int((8999 * Rnd()) + 1001))
        ' The one value 3905 is raised by 1 to 1000, landing in 3906 to 4905, so 3905 itself is
        ' never saved.
        If vCode = 3905 Then vCode += CInt(Int((1000 * Rnd()) + 1))
        UpdateSettingsFile("UserName", "", txbName.Text, 3, False, pblConfigFile)
        UpdateSettingsFile("ValCode", "", CStr(vCode), 3, False, pblConfigFile)
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    Private Sub txbName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txbName.GotFocus
        txbName.SelectAll()
    End Sub
End Class
