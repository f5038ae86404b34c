Imports System.Data.OleDb
''' <summary>
''' Dialog that creates a checking or credit account, with optional AutoSync settings held in fields
''' until Save.
''' </summary>
Public Class AcctNew
    'autosync info...
    Private AutoSync As Boolean
    Private FI_Org As String
    Private FI_ID As String
    Private FI_Url As String
    Private OFX_Routing As String
    Private OFX_Account As String
    Private OFX_ActType As String
    Private OFX_Vers As String
    Private OFX_UserID As String
    Private OFX_Psw As String
 
    Private Sub AcctNew_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'initialize autosync variables...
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
    End Sub
    Private Sub cbtSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtSave.Click
        Dim NewID As Integer
        Dim AcctType As String
        Dim PreferredVal As Boolean
        Dim UseLowBalanceVal As Boolean
        Dim LowBalanceVal As Decimal
        'make sure the name is filled in...
        If txbAcctName.Text = "" Then
            MsgBox("You must enter a name", MsgBoxStyle.Critical, "Missing Name")
            txbAcctName.Focus()
            Exit Sub
        End If
        'make sure the account name is unique...
        If PublicRoutines.DuplicateNames("Accounts", txbAcctName.Text) > 0 Then
            MsgBox("Name already exists.  Please choose a new Name.", MsgBoxStyle.Exclamation, "Invalid name")
            txbAcctName.Focus()
            Exit Sub
        End If
        'set the actType based on the option button...
        If rbtChecking.Checked Then
            'save checking account...
            AcctType = "Checking"
            '(Pick up the low balance alert)...'
            'low balance either contains "" or a valid currency value...
            If txbLowBalance.Text = "" Then
                ' A blank box means no alert, and 0 is stored as a placeholder.
                UseLowBalanceVal = False
                LowBalanceVal = 0
            ElseIf IsNumeric(txbLowBalance.Text) Then
                UseLowBalanceVal = True
                LowBalanceVal = CDec(txbLowBalance.Text)
            Else
                MsgBox("The Low Balance Alert must be a numeric value or blank.", MsgBoxStyle.Exclamation, "Invalid low balance")
                txbLowBalance.Focus()
                Exit Sub
            End If
        Else
            'save credit card account...
            AcctType = "Credit"
            'no low balance alert for credit...'
            UseLowBalanceVal = False
            LowBalanceVal = 0
        End If
        'Set the preferred value based on the checkbox
        If chbPreferred.Checked Then
            PreferredVal = True
            'Clear all other preferred accounts...
            Dim cmdClear As New OleDbCommand("UPDATE Accounts SET IsPreferred = False WHERE IsPreferred = True", pblConnectionObject)
            pblConnectionObject.Open()
            cmdClear.ExecuteNonQuery()
            pblConnectionObject.Close()
        Else
            PreferredVal = False
        End If
        'Get New ID for account...
        NewID = PublicRoutines.GetNewID("Accounts")
        'create the account...
        PublicRoutines.CreateAccount(AcctType, NewID, txbAcctName.Text, txbAcctNum.Text, txbAcctNotes.Text, PreferredVal, UseLowBalanceVal, LowBalanceVal, AutoSync, FI_Org, FI_ID, FI_Url, OFX_Routing, OFX_Account, OFX_ActType, OFX_Vers, OFX_UserID, OFXRoutines.OFXEncrypt(OFX_Psw))
        'update the main screen info..
        MainScreen.UpdateBalances()
        DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub cbtClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtClose.Click
        DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub txbAcctName_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txbAcctName.GotFocus
        'select all the text in the account name...
        txbAcctName.SelectAll()
    End Sub
    Private Sub cbtAutoSync_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtAutoSync.Click
        Dim ActType As String
        If rbtChecking.Checked = False Then
            ActType = "Credit"
        Else
            'map ofx type to budget account type...
            Select Case OFX_ActType
                Case "CHECKING"
                    ActType = "Checking"
                Case "SAVINGS"
                    ActType = "Savings"
                Case "MONEYMRKT"
                    ActType = "Money Market"
                Case "CREDITLINE"
                    ActType = "Line of credit"
                Case Else
                    ActType = "Checking"
            End Select
        End If
        'See if we're creating a new sync or altering an existing sync.....
        'set up the autosync form, populate it with values if already synced, and show it...
        Dim AcctSyncObj As New AcctSync
        ' Current values are passed in, so a second click edits the sync instead of starting
        ' blank.
        AcctSyncObj.GetInput(txbAcctName.Text, FI_Org, FI_ID, FI_Url, OFX_Routing, OFX_Account, ActType, OFX_Vers, OFX_UserID, OFX_Psw)
        AcctSyncObj.ShowDialog()
        'pick up dialog result, if ok or no...'
        If AcctSyncObj.DialogResult = DialogResult.OK Then
            'pick up altered values...
            FI_Org = AcctSyncObj.txbOrg.Text

            FI_ID = AcctSyncObj.txbID.Text

            FI_Url = AcctSyncObj.txbUrl.Text
            If rbtChecking.Checked Then
                OFX_Routing = AcctSyncObj.txbRouting.Text
                'Convert account type back from display format to OFX format
                Select Case AcctSyncObj.cmbType.SelectedIndex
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
                ' A credit account never carries a routing number, and its OFX type is always
                ' CREDIT.
                OFX_Routing = ""
                OFX_ActType = "CREDIT"
            End If
            OFX_Account = AcctSyncObj.txbAccount.Text

            OFX_Vers = AcctSyncObj.ofx_vers

            OFX_UserID = AcctSyncObj.txbUser.Text
            ' With the no-password box checked, any password typed in is dropped.
            If AcctSyncObj.chbNoPsw.Checked = False Then
                OFX_Psw = AcctSyncObj.txbPassword.Text
            Else
                OFX_Psw = ""
            End If
            AutoSync = True
            cbtAutoSync.Text = "Edit AutoSync"
        ElseIf AcctSyncObj.DialogResult = DialogResult.No Then
            'Clear the autosync info...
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
        End If
    End Sub
    Private Sub txbLowBalance_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txbLowBalance.GotFocus
        'select all the text in the low balance...
        txbLowBalance.SelectAll()
    End Sub
    
    Private Sub rbtChecking_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtChecking.CheckedChanged
        'This allows setting the low balance if checking/savings....
        If rbtChecking.Checked Then
            'make alert control visible...'
            lblLowBalance.Visible = True
            txbLowBalance.Visible = True
        Else
            'make alert control & field hidden...
            lblLowBalance.Visible = False
            txbLowBalance.Visible = False
        End If
    End Sub
    Private Sub txbLowBalance_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txbLowBalance.Leave
        'low balance either contains "" or a valid currency value...
        If txbLowBalance.Text = "" Then
        ElseIf IsNumeric(txbLowBalance.Text) Then
            ' Save parses this reformatted text again, so the format must stay one that IsNumeric
            ' and CDec accept. For example, in a US culture "250" becomes "$250.00".
            txbLowBalance.Text = Format(CDec(txbLowBalance.Text), "c")
        Else
            MsgBox("Low Balance must be a numeric value or blank.", MsgBoxStyle.OkOnly, "Invalid entry")
            txbLowBalance.Focus()
            Exit Sub
        End If
    End Sub
End Class
