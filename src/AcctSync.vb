''' <summary>
''' A dialog that collects and checks the Open Financial Exchange connection settings for one
''' account and reports the user's choice through DialogResult. The caller must call GetInput before
''' showing the form, because Load copies those stored values into the controls. The bank-list
''' button can overwrite the institution fields and the version, and the password-change button uses
''' the current field values. Save returns OK only after validation passes. Delete returns No and
''' Close returns Cancel. The version has no control of its own, so the caller reads it from
''' ofx_vers.
''' </summary>
Public Class AcctSync

    ''' <summary>
    ''' These fields are read only in Load, so values passed to GetInput after the form has loaded
    ''' never reach the controls.
    ''' </summary>
    Dim AcctName As String
    Dim FI_Org As String
    Dim FI_ID As String
    Dim FI_Url As String
    Dim OFX_Routing As String
    Dim OFX_Account As String
    Dim OFX_ActType As String
    Dim OFX_UserID As String
    Dim OFX_Psw As String
    Dim tips As New System.Windows.Forms.ToolTip
    ''' <summary>
    ''' This is the only copy of the protocol version. Load defaults it, the bank list overwrites
    ''' it, and the password change sends it to the bank.
    ''' </summary>
    Friend ofx_vers As String  'used for receiving value from frmOfxBanklist

    ''' <summary>
    ''' GetInput only stores the values. Nothing is checked here, and the empty fields are caught
    ''' later by the Save checks.
    ''' </summary>
    Friend Sub GetInput(ByVal ActNm As String, ByVal Org As String, ByVal ID As String, ByVal Url As String, ByVal Routing As String, ByVal Account As String, ByVal ActType As String, ByVal Vers As String, ByVal UserID As String, ByVal Psw As String)
        AcctName = ActNm
        FI_Org = Org
        FI_ID = ID
        FI_Url = Url
        OFX_Routing = Routing
        OFX_Account = Account
        OFX_ActType = ActType
        ofx_vers = Vers
        OFX_UserID = UserID
        OFX_Psw = Psw
    End Sub

    Private Sub AcctSync_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The account name is appended, so a caller that skips GetInput gets a title ending in " -
        ' ".
        Me.Text = Me.Text & " - " & AcctName
        lblInstructions.Text = "Important:  Before 3D Budget can connect directly with your bank, you must confirm that this service is activated for your account.  This often requires special activation separate from your normal online account, and your bank might charge an extra fee for this service.  This fee is defined by the bank and is the same for all Open Financial Exchange software." & vbLf & vbLf & "The following information is required to connect with your bank.  You can either populate this information yourself, using instructions from your bank, or you can retrieve the data from 3D Budget's pre-populated server."
        txbOrg.Text = FI_Org
        txbID.Text = FI_ID
        txbUrl.Text = FI_Url
        ' This keeps the version passed to GetInput, defaulting only when none was given. A choice
        ' from the bank list changes it afterwards.
        If String.IsNullOrEmpty(ofx_vers) Then ofx_vers = "102"
        txbRouting.Text = OFX_Routing
        txbAccount.Text = OFX_Account
        txbUser.Text = OFX_UserID
        txbPassword.Text = OFX_Psw
        ' Both boxes get the stored password, so saving without edits passes the match check in
        ' cbtSave_Click.
        txbPassword2.Text = OFX_Psw
        ' For "Credit" the type and routing controls are hidden, and cbtSave_Click likewise stops
        ' requiring a routing number.
        If OFX_ActType = "Credit" Then
            lblType.Visible = False
            cmbType.Visible = False
            lblRouting.Visible = False
            txbRouting.Visible = False
        Else
            cmbType.SelectedItem = OFX_ActType
        End If
        ' When no url was passed in, the delete button is hidden, so this form cannot return No.
        If FI_Url = "" Then cbtDelete.Visible = False

        '##############################################
        '############ Set up tooltips #################
        tips.SetToolTip(txbOrg, "Open Financial Exchange Organization name for financial institution" & vbCr & "(Also used for Quicken and Microsoft Money)")
        tips.SetToolTip(txbID, "Open Financial Exchange ID for financial institution" & vbCr & "(Also used for Quicken and Microsoft Money)")
        tips.SetToolTip(txbUrl, "Financial institution's url for connecting via Open Financial Exchange" & vbCr & "(Also used for Quicken and Microsoft Money)")
        tips.SetToolTip(cbtGetFI, "Retrieve a list of banks with pre-populated connection details." & vbCr & "Requires an internet connection.")
        tips.SetToolTip(txbRouting, "Routing number for your bank" & vbCr & "(Found on the bottom of your checks)")
        tips.SetToolTip(txbAccount, "Your account number" & vbCr & "(Found on the bottom of your checks)")
        tips.SetToolTip(txbUser, "Your user ID for accessing your bank account via Open Financial Exchange" & vbCr & "(Provided by your bank)")
        tips.SetToolTip(txbPassword, "Your password for accessing your bank account via Open Financial Exchange" & vbCr & "(Established with your bank)")
        tips.SetToolTip(txbPassword2, "Repeat your password")
        tips.SetToolTip(lblPswHelp, "Where will my password be stored?")
        tips.SetToolTip(cbtChangePsw, "Submit a password change request to your bank.")
        tips.SetToolTip(cbtDelete, "Remove AutoSync from this account.")
        tips.SetToolTip(cbtSave, "Enable AutoSync per the above specifications.")
        ' Tooltips appear after 400 ms and stay for 10000 ms, which is ten seconds.
        tips.AutomaticDelay = 400
        tips.AutoPopDelay = 10000
    End Sub

    Private Sub cbtGetFI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtGetFI.Click
        Dim obl As New OFXBankList
        obl.ShowDialog()
        ' Only an OK result copies the values. Cancelling the list leaves the fields and ofx_vers
        ' as they were.
        If obl.DialogResult = Windows.Forms.DialogResult.OK Then
            txbOrg.Text = obl.BOrg
            txbUrl.Text = obl.BUrl
            txbID.Text = obl.BID
            ofx_vers = obl.BVrs
        End If
    End Sub

    Private Sub cbtSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtSave.Click
        ' Routing is exempt only when the type passed in is "Credit". For example, Credit with
        ' routing "" and every other box filled moves on to the url check.
        If txbOrg.Text = "" Or txbID.Text = "" Or txbUrl.Text = "" _
                Or txbAccount.Text = "" Or (txbRouting.Text = "" And OFX_ActType <> "Credit") Or txbUser.Text = "" Then
            MsgBox("You must fill in all fields.", MsgBoxStyle.Exclamation, "Incomplete entries")
        ElseIf Not txbUrl.Text.StartsWith("https://") Then
            MsgBox("Invalid url.  The url must always start with 'https://', or it will not be secure.", MsgBoxStyle.Critical, "Invalid url")
        ElseIf Not chbNoPsw.Checked Then
            If txbPassword.Text = "" Then
                MsgBox("You must either enter a password or select the 'Don't store password' option.", MsgBoxStyle.Exclamation, "Incomplete entries")
                txbPassword.Focus()
            ElseIf txbPassword.Text <> txbPassword2.Text Then
                MsgBox("The repeat password does not match the first password.", MsgBoxStyle.Exclamation, "Incomplete password.")
                ' On a mismatch both boxes are cleared, so the user must retype both rather than
                ' fix one.
                txbPassword.Text = ""
                txbPassword2.Text = ""
                txbPassword.Focus()
            Else
                ' The form closes with OK, and the caller is left to read the entered values.
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            End If
        Else
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub cbtDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtDelete.Click
        ' No is a separate result from Cancel, so the caller can tell "remove sync" apart from
        ' "close without changes".
        Me.DialogResult = Windows.Forms.DialogResult.No
        Me.Close()
    End Sub

    Private Sub cbtClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtClose.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub lblPswHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblPswHelp.Click
        MsgBox("The password you enter here will be stored in a safe encrypted version on your computer, and it will only be shared with your bank via an encrypted secure SSL connection.  None of your personal information will be stored online." & vbCr & vbCr & "If you would rather not store your password on your computer, click the 'Don't store password' checkbox, and leave this field blank.  You will be prompted to enter your password manually each time you synchronize your account.", MsgBoxStyle.Information, "Password security")
    End Sub

    Private Sub chbNoPsw_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbNoPsw.CheckedChanged
        ' Checking the box wipes both passwords, and unchecking does not restore them.
        If chbNoPsw.Checked Then
            txbPassword.Text = ""
            txbPassword2.Text = ""
            txbPassword.Enabled = False
            txbPassword2.Enabled = False
        Else
            txbPassword.Enabled = True
            txbPassword2.Enabled = True
        End If
    End Sub

    Private Sub txbPassword_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txbPassword.GotFocus
        ' Selecting all on focus makes typing replace the old password, which also helps after the
        ' mismatch clears it.
        txbPassword.SelectAll()
    End Sub

    Private Sub cbtChangePsw_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtChangePsw.Click

        ' A password change needs only the institution fields and the user ID. Account and routing
        ' numbers are not checked here.
        If txbOrg.Text = "" Or txbID.Text = "" Or txbUrl.Text = "" Or txbUser.Text = "" Then
            MsgBox("In order to change your password, you must first fill in FI Org, FI ID, FI Url, and User ID.", MsgBoxStyle.Critical, "Incomplete entries")
        ElseIf Not txbUrl.Text.StartsWith("https://") Then
            MsgBox("Invalid url.  The url must always start with 'https://', or it will not be secure.", MsgBoxStyle.Critical, "Invalid url")
        Else

            Dim ChangePsw As New OFXNewPsw
            ' The current ofx_vers is passed, so a version picked from the bank list applies even
            ' before saving.
            ChangePsw.GetInput(ofx_vers, txbUser.Text, txbOrg.Text, txbID.Text, txbUrl.Text)
            ChangePsw.ShowDialog()
            If ChangePsw.DialogResult = Windows.Forms.DialogResult.OK Then
                ' The new password fills both boxes so the next Save passes the match check. It is
                ' kept only after Save returns OK.
                txbPassword.Text = ChangePsw.txbNewPsw.Text
                txbPassword2.Text = ChangePsw.txbNewPsw.Text
                MsgBox("Password changed at bank.  Click 'OK' then 'Save' to store the new password on your hard-drive.", MsgBoxStyle.Information, "Success")
            End If
        End If
    End Sub

End Class
