' Implements an account edit dialog that loads one row of the Accounts table, shows it in the form
' and writes the changes back on Save. The caller must call GetInput with the account ID before
' the form loads, because the Load handler queries by that ID. The AutoSync settings live only in
' this form's fields between Load and Save; the AutoSync dialog edits those copies, and nothing
' reaches the database until Save. The archived state, the preferred state and an ID below 200
' each lock parts of the form at load time and again when Archived is toggled.
Imports System.Data.OleDb


Public Class AcctChange

    ''' <summary>
    ''' Act_ID of the row being edited, set by GetInput and used by both the SELECT and the UPDATE.
    ''' </summary>
    Dim SelectedAcct As Integer
    ''' <summary>
    ''' Name as loaded, so Save runs the duplicate-name check only when the name was changed.
    ''' </summary>
    Dim OrigName As String
    ''' <summary>
    ''' True when the row has AutoSync enabled or the AutoSync dialog returned OK; Save writes it to
    ''' the AutoSync column.
    ''' </summary>
    Dim AutoSync As Boolean
    ''' <summary>
    ''' The FI_ and OFX_ fields hold the sync settings between Load, the AutoSync dialog and Save.
    ''' They are empty strings when AutoSync is off.
    ''' </summary>
    Dim FI_Org As String
    Dim FI_ID As String
    Dim FI_Url As String
    Dim OFX_Routing As String
    Dim OFX_Account As String
    Dim OFX_ActType As String
    Dim OFX_Vers As String
    Dim OFX_UserID As String
    Dim OFX_Psw As String
    ''' <summary>
    ''' Holds the tooltip shown on the low balance box while an alert is set.
    ''' </summary>
    Dim tips As New ToolTip

    ''' <summary>
    ''' Must be called before the form is shown, since Load reads SelectedAcct.
    ''' </summary>
    Friend Sub GetInput(ByVal SelAct As Integer)
        SelectedAcct = SelAct

    End Sub
    Private Sub AcctChange_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim sqlActType As New OleDbCommand("SELECT Name, Act_Number, Notes, Type, IsPreferred, IsArchived, LowBal_Alert, LowBal, AutoSync, FI_Org, FI_ID, FI_Url, OFX_Routing, OFX_Account, OFX_ActType, OFX_Vers, OFX_UserID, OFX_Psw FROM Accounts WHERE Act_ID = @ID", pblConnectionObject)
        sqlActType.Parameters.AddWithValue("@ID", SelectedAcct)
        pblConnectionObject.Open()
        ' CloseConnection makes ActReader.Close also close the shared connection, so it is free
        ' for later Open calls in Save.
        Dim ActReader As OleDbDataReader = sqlActType.ExecuteReader(CommandBehavior.CloseConnection)

        ' At most one row is expected for an Act_ID. If there is none, the fields stay at their
        ' defaults and the text boxes stay empty.
        While ActReader.Read
            OrigName = ActReader.GetString(0)
            txbAcctName.Text = OrigName
            txbAcctNum.Text = ActReader.GetString(1)
            txbAcctNotes.Text = ActReader.GetString(2)
            txbAcctType.Text = ActReader.GetString(3)
            ' The checkboxes simply mirror the Boolean columns.
            If ActReader.GetBoolean(4) = True Then '............Default 'preferred' = False
                chbPreferred.Checked = True
            Else
                chbPreferred.Checked = False
            End If

            If ActReader.GetBoolean(5) = True Then '............Default 'archive' =  False
                chbArchived.Checked = True
            Else
                chbArchived.Checked = False
            End If

            ' The amount is shown formatted as currency only when the alert flag is set. Otherwise
            ' the box stays blank, which Save reads as no alert.
            If ActReader.GetBoolean(6) = True Then
                txbLowBalance.Text = Format(ActReader.GetValue(7), "c")
                tips.SetToolTip(txbLowBalance, "Set to blank to remove alert")
            End If

            ' The OFX columns are read only when AutoSync is set. Otherwise every sync field is
            ' reset to an empty string, so Save writes empty strings instead of Nothing.
            If ActReader.GetBoolean(8) = True Then
                ' Autosync available
                FI_Org = ActReader.GetString(9)
                FI_ID = ActReader.GetString(10)
                FI_Url = ActReader.GetString(11)
                OFX_Routing = ActReader.GetString(12)
                OFX_Account = ActReader.GetString(13)
                OFX_ActType = ActReader.GetString(14)
                OFX_Vers = ActReader.GetString(15)
                OFX_UserID = ActReader.GetString(16)
                ' The password is stored encrypted; it is held decrypted in memory and
                ' re-encrypted in Save.
                OFX_Psw = OFXDecrypt(ActReader.GetString(17))
                AutoSync = True
                cbtAutoSync.Text = "Edit AutoSync"
            Else
                FI_Org = ""
                FI_ID = ""
                FI_Url = ""
                OFX_Routing = ""
                OFX_Account = ""
                OFX_ActType = ""
                OFX_Vers = ""
                OFX_UserID = ""
                OFX_Psw = ""
                AutoSync = False

            End If

        End While

        ActReader.Close()

        ' Low balance alerts are offered only for the account type "Checking".
        If txbAcctType.Text <> "Checking" Then
            lblLowBalance.Visible = False
            txbLowBalance.Visible = False
        End If

        ' Accounts with an ID below 200 get read-only name, number and notes fields and cannot be
        ' archived, alerted or synced.
        If SelectedAcct < 200 Then
            'enable/disable read only fields in predefined accounts
            txbAcctName.ReadOnly = True
            txbAcctNum.ReadOnly = True
            txbAcctNotes.ReadOnly = True
            chbArchived.Enabled = False
            lblLowBalance.Visible = False
            txbLowBalance.Visible = False
            cbtAutoSync.Visible = False
        End If

        ' A preferred account cannot be unmarked here; another account becomes preferred only by
        ' checking its own box.
        If chbPreferred.Checked Then
            chbPreferred.Enabled = False
        End If

        ' An archived account is locked down. The Archived checkbox is enabled only in this case,
        ' so archiving can be undone here but not started.
        If chbArchived.Checked Then
            txbAcctName.ReadOnly = True
            txbAcctNum.ReadOnly = True
            txbAcctNotes.ReadOnly = True
            chbPreferred.Enabled = False
            lblLowBalance.Visible = False
            txbLowBalance.Visible = False
            cbtAutoSync.Visible = False
        Else
            chbArchived.Enabled = False


        End If
    End Sub

    ''' <summary>
    ''' Validates the name and the low balance, clears any other preferred account and then updates
    ''' every editable column in one statement.
    ''' </summary>
    Private Sub cbtSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtSave.Click
        If txbAcctName.Text = "" Then
            MsgBox("You must enter a name", MsgBoxStyle.Critical, "Missing Name")
            txbAcctName.Focus()
            Exit Sub
        End If

        ' DuplicateNames returns a count. Any value above 0 blocks the save, but only when the
        ' name differs from the loaded one, so an unchanged name does not match itself.
        If txbAcctName.Text <> OrigName Then
            Dim AcctNameCheck As Integer = DuplicateNames("Accounts", txbAcctName.Text)
            If AcctNameCheck > 0 Then
                MsgBox("Name already exists.  Please choose a new Name.", MsgBoxStyle.Exclamation, "Invalid name")
                txbAcctName.Focus()
                Exit Sub
            End If
        End If

        Dim AcctPrefd As Boolean, AcctLBA As Boolean, NewPreferred As Decimal
        ' Only one account may be preferred, so every preferred flag is cleared before this row's
        ' UPDATE sets its own.
        If chbPreferred.Checked = True Then
            AcctPrefd = True
            Dim sqlPref As New OleDbCommand("UPDATE Accounts SET IsPreferred = False WHERE IsPreferred = True", pblConnectionObject)
            pblConnectionObject.Open()
            sqlPref.ExecuteNonQuery()
            pblConnectionObject.Close()
        Else
            AcctPrefd = False
        End If


        ' Blank turns the alert off; Nothing assigned to a Decimal makes LowBal 0.
        If txbLowBalance.Text = "" Then
            AcctLBA = False
            NewPreferred = Nothing

        Else

            ' For example, "25" gives an alert at 25. Text that is not numeric stops the save
            ' before anything else is written.
            If IsNumeric(txbLowBalance.Text) Then
                AcctLBA = True
                NewPreferred = CDec(txbLowBalance.Text)
            Else
                MsgBox("The Low Balance Alert must be a numeric value or blank.", MsgBoxStyle.Exclamation, "Invalid low balance")
                txbLowBalance.Focus()
                Exit Sub
            End If
        End If

        ' OleDb binds parameters by position, not by name, so the AddWithValue calls below must
        ' stay in the same order as the placeholders in this SQL.
        Dim sqlAcctUpd As New OleDbCommand("UPDATE Accounts SET Name = @Name, Act_Number = @ActNum, Notes = @Notes, IsPreferred = @IsPref, IsArchived = @Arch, Modified = @Modified, LowBal_Alert = @LBAlert, LowBal = @LowBal, AutoSync = @AutoSync, FI_Org = @FI_Org, FI_ID = @FI_ID, FI_URL = @FI_Url, OFX_Routing = @OFX_Routing, OFX_Account = @OFX_Account, OFX_ActType = @OFX_ActType, OFX_Vers = @OFX_Vers, OFX_UserID = @OFX_UserID, OFX_Psw = @OFX_Psw WHERE Act_ID = @ActID", pblConnectionObject)
        sqlAcctUpd.Parameters.AddWithValue("@Name", txbAcctName.Text)
        sqlAcctUpd.Parameters.AddWithValue("@ActNum", txbAcctNum.Text)
        sqlAcctUpd.Parameters.AddWithValue("@Notes", txbAcctNotes.Text)
        ' Explicit OleDbType values force Boolean, Date, Currency and Integer columns instead of
        ' the types inferred from the .NET values.
        sqlAcctUpd.Parameters.AddWithValue("@IsPref", AcctPrefd).OleDbType = OleDbType.Boolean
        sqlAcctUpd.Parameters.AddWithValue("@Arch", chbArchived.Checked).OleDbType = OleDbType.Boolean
        sqlAcctUpd.Parameters.AddWithValue("@Modified", Today).OleDbType = OleDbType.Date
        sqlAcctUpd.Parameters.AddWithValue("@LBAlert", AcctLBA).OleDbType = OleDbType.Boolean
        sqlAcctUpd.Parameters.AddWithValue("@LowBal", NewPreferred).OleDbType = OleDbType.Currency
        sqlAcctUpd.Parameters.AddWithValue("@AutoSync", AutoSync).OleDbType = OleDbType.Boolean
        sqlAcctUpd.Parameters.AddWithValue("@FI_Org", FI_Org)
        sqlAcctUpd.Parameters.AddWithValue("@FI_ID", FI_ID)
        sqlAcctUpd.Parameters.AddWithValue("@FI_Url", FI_Url)
        sqlAcctUpd.Parameters.AddWithValue("@OFX_Routing", OFX_Routing)
        sqlAcctUpd.Parameters.AddWithValue("@OFX_Account", OFX_Account)
        sqlAcctUpd.Parameters.AddWithValue("@OFX_ActType", OFX_ActType)
        sqlAcctUpd.Parameters.AddWithValue("@OFX_Vers", OFX_Vers)
        sqlAcctUpd.Parameters.AddWithValue("@OFX_UserID", OFX_UserID)
        ' The password is encrypted again on every save, including when AutoSync is off and it is
        ' an empty string.
        sqlAcctUpd.Parameters.AddWithValue("@OFX_Psw", OFXEncrypt(OFX_Psw))
        sqlAcctUpd.Parameters.AddWithValue("@ActID", SelectedAcct).OleDbType = OleDbType.Integer

        pblConnectionObject.Open()
        sqlAcctUpd.ExecuteNonQuery()
        pblConnectionObject.Close()

        ' Refreshes the main screen after the account row changes.
        MainScreen.UpdateBalances()

        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Private Sub cbtClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtClose.Click
        Me.DialogResult() = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Reapplies the lock-down when Archived is toggled, mirroring the rules applied during Load.
    ''' </summary>
    Private Sub chbArchived_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbArchived.CheckedChanged
        If chbArchived.Checked = True Then
            txbAcctName.ReadOnly = True
            txbAcctNum.ReadOnly = True
            txbAcctNotes.ReadOnly = True
            chbPreferred.Enabled = False
            lblLowBalance.Visible = False
            txbLowBalance.Visible = False
            cbtAutoSync.Visible = False
        Else
            txbAcctName.ReadOnly = False
            txbAcctNum.ReadOnly = False
            txbAcctNotes.ReadOnly = False
            chbPreferred.Enabled = False
            lblLowBalance.Visible = True
            txbLowBalance.Visible = True
            cbtAutoSync.Visible = True

        End If

    End Sub

    Private Sub txbAcctName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txbAcctName.GotFocus
        txbAcctName.SelectAll()
    End Sub

    ''' <summary>
    ''' Converts the stored OFX type code into the display text the AutoSync dialog expects, shows
    ''' that dialog and then copies its values back.
    ''' </summary>
    Private Sub cbtAutoSync_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtAutoSync.Click
        Dim OFX_Type As String
        ' A "Credit" account always shows as "Credit", whatever code is stored.
        If txbAcctType.Text = "Credit" Then
            OFX_Type = "Credit"
        Else
            Select Case OFX_ActType
                Case "CHECKING"
                    OFX_Type = "Checking"
                Case "SAVINGS"
                    OFX_Type = "Savings"
                Case "MONEYMRKT"
                    OFX_Type = "Money Market"
                Case "CREDITLINE"
                    OFX_Type = "Line of credit"
                ' An empty or unrecognised code, as after the reset in Load, shows as "Checking".
                ' For example, "MONEYMRKT" shows as "Money Market".
                Case Else
                    OFX_Type = "Checking"
            End Select

        End If

        Dim AcctAuto As New AcctSync
        AcctAuto.GetInput(txbAcctName.Text, FI_Org, FI_ID, FI_Url, OFX_Routing, OFX_Account, OFX_Type, OFX_Vers, OFX_UserID, OFX_Psw)
        AcctAuto.ShowDialog()

        ' OK saves the edits into the fields, No clears AutoSync, and any other result keeps the
        ' current settings.
        If AcctAuto.DialogResult = Windows.Forms.DialogResult.OK Then
            FI_Org = AcctAuto.txbOrg.Text
            FI_ID = AcctAuto.txbID.Text
            FI_Url = AcctAuto.txbUrl.Text
            ' Only "Checking" accounts keep a routing number and a chosen type code. Every other
            ' account type is stored with no routing and the code "CREDIT".
            If txbAcctType.Text = "Checking" Then
                OFX_Routing = AcctAuto.txbRouting.Text
                ' The combo index maps in order to CHECKING, SAVINGS, MONEYMRKT and CREDITLINE;
                ' the reverse of the Select Case above.
                Select Case AcctAuto.cmbType.SelectedIndex
                    Case 0
                        OFX_ActType = "CHECKING"
                    Case 1
                        OFX_ActType = "SAVINGS"
                    Case 2
                        OFX_ActType = "MONEYMRKT"
                    Case 3
                        OFX_ActType = "CREDITLINE"
                End Select
            Else
                OFX_Routing = ""
                OFX_ActType = "CREDIT"
            End If


            OFX_Account = AcctAuto.txbAccount.Text
            OFX_Vers = AcctAuto.ofx_vers
            OFX_UserID = AcctAuto.txbUser.Text

            ' When "no password" is checked, an empty password is kept.
            If AcctAuto.chbNoPsw.Checked = False Then
                OFX_Psw = AcctAuto.txbPassword.Text
            Else
                OFX_Psw = ""
            End If
            AutoSync = True
            cbtAutoSync.Text = "Edit AutoSync"

        ElseIf AcctAuto.DialogResult = Windows.Forms.DialogResult.No Then
            FI_Org = ""
            FI_ID = ""
            FI_Url = ""
            OFX_Routing = ""
            OFX_Account = ""
            OFX_ActType = ""
            OFX_Vers = ""
            OFX_UserID = ""
            OFX_Psw = ""
            AutoSync = False
            cbtAutoSync.Text = "Add AutoSync"
            MsgBox("AutoSync removed.  Click 'Save' to remove permanently.", MsgBoxStyle.Information, "AutoSync Deleted")
            Exit Sub
        Else

            'maintain current auto-sync criteria, if any
            Exit Sub

        End If

    End Sub

    Private Sub txbLowBalance_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txbLowBalance.GotFocus
        txbLowBalance.SelectAll()
    End Sub

    ''' <summary>
    ''' Reformats a valid entry as currency when focus leaves the box. Invalid text puts focus back,
    ''' but Save still checks the value again.
    ''' </summary>
    Private Sub txbLowBalance_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txbLowBalance.Leave
        If txbLowBalance.Text = "" Then
            Exit Sub
        Else
            If IsNumeric(txbLowBalance.Text) Then
                txbLowBalance.Text = Format(CDec(txbLowBalance.Text), "c")

            Else
                MsgBox("Low Balance must be a numeric value or blank.", , "Invalid entry")
                txbLowBalance.Focus()
                Exit Sub
            End If

        End If
    End Sub

End Class
