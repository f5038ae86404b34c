''' <summary>
''' Lists the Checking, Credit and Special accounts in three grids, each backed by a DataTable that
''' Refresh_Lists rebuilds from the Accounts table, and lets the user open, add, change, archive,
''' delete, reorder, import into and sync accounts. Grid handlers and FindSelected copy the chosen
''' row's ID, name and type into the form fields, and the action buttons and ShowLedger read those
''' fields. Any dialog that reports OK, and any delete or archive, leads to Refresh_AcctMgr. That
''' reloads the tables, reapplies tooltips and red balances, and clears every selection. Window
''' position, size and state are read on Load and saved on Closing under the "AM" key.
''' </summary>
Public Class AcctManager

    Dim SelActType As String             'Type of selected Account
    Dim SelectedActID As Integer         'Selected Account ID
    Dim SelectedActName As String        'Selected Account Name

    Dim CancelAction As Boolean          'Flag that Action can't proceed

    Dim CheckingTB As DataTable          'Table used to display and sort Checking Accounts 
    Dim CreditTB As DataTable            'Table used to display and sort Credit Accounts 
    ''' <summary>
    ''' Rows of Type 'Special'. Only the other-debt and receivables rows get a balance; the other
    ''' rows keep ActBal empty.
    ''' </summary>
    Dim SpecialTB As DataTable

    'THIS FORM IS A CHILD OF THE MAIN MDI PARENT WINDOW.

    Private tips As New ToolTip

    ''' <summary>
    ''' Runs once when the form opens. The tables and grid bindings must exist before the Activated
    ''' handler calls FinalFormat, and Refresh_Lists builds them here.
    ''' </summary>
    Private Sub AcctMgr_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Activated fires again each time the form regains focus. The handler detaches itself, so
        ' FinalFormat and the selection clearing run only on the first activation.
        AddHandler Activated, AddressOf AcctManager_Activated  'Perform as much display as "Activated" to prevent display distortion

        'Set current active screen values in case they are changed
        Refresh_Lists()

        '-----------------------------------------------------------------------------------
        'Get saved window values (state, location, size), check for validity, and enforce

        Dim WinStateString, WinLeft, WinTop, WinWidth, WinHeight As String

        ' Only indexes 0 to 4 are read: state, left, top, width and height, all as strings. Any of
        ' them may be empty when nothing has been saved.
        Dim WinSettings() As String = GetWinSettings("AM", pblVersionName)

        WinStateString = WinSettings(0)
        WinLeft = WinSettings(1)
        WinTop = WinSettings(2)
        WinWidth = WinSettings(3)
        WinHeight = WinSettings(4)

        ' Width and height are applied only with a saved position. They are assumed numeric
        ' whenever left and top are present.
        If WinLeft <> "" And WinTop <> "" Then
            ' A saved corner at or beyond the parent's width or height would open the form outside
            ' the visible parent area, so it is ignored. For example, left 1500 in a 1200-wide
            ' parent keeps the default placement. MdiParent must already be set when Load runs.
            If CInt(WinLeft) < MdiParent.Width And CInt(WinTop) < MdiParent.Height Then
                ' The string values are converted to Integer implicitly when the Point is built.
                Me.Location = New Point(WinLeft, WinTop)
                Me.Width = WinWidth
                Me.Height = WinHeight
            End If
        End If

        ' The strings match FormWindowState.ToString as written by AcctMgr_Closing. "Minimized" or
        ' any other value leaves the designer's state unchanged.
        If WinStateString <> "" Then
            Select Case WinStateString
                Case "Normal"
                    Me.WindowState = FormWindowState.Normal
                Case "Maximized"
                    Me.WindowState = FormWindowState.Maximized
            End Select
        End If
        '-----------------------------------------------------------------------------------

        'CREATE TEXT STRINGS FOR TOOLTIPS
        tips.SetToolTip(cbtNewAcct, "Create a new checking or credit account.")
        tips.SetToolTip(cbtChangeAcct, "Change the name or settings for an existing account.")
        tips.SetToolTip(cbtDeleteAcct, "Delete an existing checking or credit account.")
        tips.SetToolTip(cbtHelp, "Help documentation")
        tips.SetToolTip(cbtOrder, "Save the current sort order")
        tips.SetToolTip(cbtUpChecking, "Change order - move account up")
        tips.SetToolTip(cbtDownChecking, "Change order - move account down")
        tips.SetToolTip(cbtUpCredit, "Change order - move account up")
        tips.SetToolTip(cbtDownCredit, "Change order - move account down")
        tips.SetToolTip(cbtLedger, "Display the transaction history for an account")
        tips.SetToolTip(cbtImport, "Import transactions from file")
        tips.SetToolTip(cbtSync, "Connect to banks to automatically import new transactions")


        ' Both values are in milliseconds: tips appear after 0.3 s and stay up for 30 s, which is
        ' long enough to read the longer messages.
        tips.AutomaticDelay = 300
        tips.AutoPopDelay = 30000
    End Sub

    ''' <summary>
    ''' Attached in Load rather than with Handles, so it can remove itself after its first run.
    ''' </summary>
    Private Sub AcctManager_Activated(ByVal sender As Object, ByVal e As System.EventArgs)

        'This sub overcomes requirement to change views to cells to prevent gridline distortion.

        FinalFormat()
        dgvChecking.ClearSelection()
        dgvCredit.ClearSelection()
        dgvSpecial.ClearSelection()
        ' Lets pending paint messages be processed so the grids redraw with the new formatting
        ' before the handler detaches.
        Application.DoEvents()

        RemoveHandler Activated, AddressOf AcctManager_Activated

    End Sub

    ''' <summary>
    ''' Uses the same index for the table row and the grid row. This matches while each grid shows
    ''' its bound table in table order. Must run after Refresh_Lists, because it reads ActNote and
    ''' ActBal from the tables just built.
    ''' </summary>
    Private Sub FinalFormat()

        Dim Cnt As Integer

        For Cnt = 0 To CheckingTB.Rows.Count - 1
            dgvChecking.Item("colChkAccount", Cnt).ToolTipText = CheckingTB.Rows(Cnt)("ActNote")
            ' Only the checking balance is colored. Credit balances are not colored here.
            If CheckingTB.Rows(Cnt)("ActBal") < 0 Then dgvChecking.Item("colChkBalance", Cnt).Style.ForeColor = Color.Red
        Next

        For Cnt = 0 To CreditTB.Rows.Count - 1
            dgvCredit.Item("colCrdAccount", Cnt).ToolTipText = CreditTB.Rows(Cnt)("ActNote")
        Next

        For Cnt = 0 To SpecialTB.Rows.Count - 1
            dgvSpecial.Item("colSpcAccount", Cnt).ToolTipText = SpecialTB.Rows(Cnt)("ActNote")
            ' Among Special rows, only the receivables account's balance can turn red. The
            ' other-debt row has a balance but is never colored.
            If CInt(SpecialTB.Rows(Cnt)("ActID")) = pblReceivablesActID Then
                If SpecialTB.Rows(Cnt)("ActBal") < 0 Then dgvSpecial.Item("colSpcBalance", Cnt).Style.ForeColor = Color.Red
            End If
        Next

    End Sub

    ''' <summary>
    ''' Call after anything that changes accounts, such as a dialog returning OK or a delete or
    ''' archive, so the grids, tooltips and colors match the database.
    ''' </summary>
    Private Sub Refresh_AcctMgr()

        'USE THIS AFTER A RELEVANT CHANGE IS DETECTED

        CheckingTB.Clear()
        CreditTB.Clear()
        SpecialTB.Clear()

        ' Refresh_Lists assigns new DataTables, so the grids are bound to new objects after this.
        ' Code that holds an old table reference would see the cleared copy.
        Refresh_Lists()

        FinalFormat()

        ' Refresh_Lists sets each grid's current cell to its first row, which selects it. The
        ' selections are cleared so FindSelected reports no account until the user clicks one.
        dgvChecking.ClearSelection()
        dgvCredit.ClearSelection()
        dgvSpecial.ClearSelection()

    End Sub

    ''' <summary>
    ''' Opens the shared connection once and runs three SELECTs in turn, one per account Type, each
    ''' ordered by List_Position. Each builds a DataTable and then binds it to its grid. The
    ''' connection is closed before binding.
    ''' </summary>
    Private Sub Refresh_Lists()

        Dim ActNumber, ActNumberX As String

        ' Set when any checking or credit account has AutoSync on. It decides whether the Sync
        ' button is shown.
        Dim NumberOfSyncAct As Boolean = False

        ' Tooltip notes are broken into lines of 90 characters.
        Dim NoteLen As Integer = 90

        pblConnectionObject.Open()

        'SET UP TABLE FOR CHECKING LIST DISPLAY

        CheckingTB = New DataTable("CheckTB")

        With CheckingTB
            ' ActID is stored as Single. Code that reads it into SelectedActID converts it back to
            ' Integer.
            .Columns.Add("ActID", GetType(System.Single))
            .Columns.Add("ActName")
            .Columns.Add("ActNum")
            .Columns.Add("DspName")
            .Columns.Add("ActNote")
            .Columns.Add("ActBal", GetType(System.Decimal))
            .Columns.Add("AutoSync")
        End With
        Dim cmdRead As New OleDb.OleDbCommand("SELECT Act_ID, Name, IsPreferred, IsArchived, Act_Number, Notes, AutoSync FROM " & _
                                               "Accounts WHERE Type = 'Checking' ORDER BY List_Position", pblConnectionObject)

        'SELECT CHECKING RECORDS, BUILD DataTable

        Dim RstActive As OleDb.OleDbDataReader = cmdRead.ExecuteReader

        Dim RowActive As DataRow
        Dim CharCount As Integer
        Dim Arch, Pref As String

        While RstActive.Read
            ' The preferred mark goes only into DspName, which cbtDeleteAcct checks for. The
            ' archived suffix goes into ActName itself, so it is carried into SelectedActName and
            ' on to the ledger and delete dialogs.
            If RstActive.GetBoolean(2) Then Pref = " **" Else Pref = ""
            If RstActive.GetBoolean(3) Then Arch = " (archived)" Else Arch = ""

            RowActive = CheckingTB.NewRow()
            RowActive("ActID") = RstActive.GetValue(0)
            RowActive("ActName") = RstActive.GetString(1) & Arch

            ActNumber = RstActive.GetString(4)
            RowActive("ActNum") = ActNumber
            ' Keeps only the last four characters of longer numbers. For example, "123456789"
            ' shows as "  (**6789)", "123" shows as "  (123)", and an empty number adds nothing.
            If ActNumber.Length > 4 Then
                ActNumberX = "  (**" & ActNumber.Substring(ActNumber.Length - 4) & ")"
            ElseIf ActNumber.Length > 0 Then
                ActNumberX = "  (" & ActNumber & ")"
            Else
                ActNumberX = ""
            End If
            RowActive("DspName") = RowActive("ActName") & Pref & ActNumberX

            RowActive("ActNote") = RstActive.GetString(5)
            If RowActive("ActNote").ToString.Length > NoteLen Then
                ' Counts how many full 90-character blocks the note has. Line feeds are inserted
                ' from the last break backwards so earlier positions don't shift. For example, a
                ' 200-character note gets CharCount 2 and breaks at 180 and then at 90. A note of
                ' exactly 180 characters also gets a line feed at its very end.
                CharCount = Math.Floor(RowActive("ActNote").ToString.Length / NoteLen)
                While CharCount >= 1
                    RowActive("ActNote") = RowActive("ActNote").ToString.Substring(0, NoteLen * CharCount) & Chr(10) & RowActive("ActNote").ToString.Substring(NoteLen * CharCount)
                    CharCount = CharCount - 1
                End While
            End If

            If RstActive.GetBoolean(6) Then
                RowActive("AutoSync") = "AutoSync"
                NumberOfSyncAct = True
            End If

            CheckingTB.Rows.Add(RowActive)
        End While
        RstActive.Close()

        ' Balances are filled in a second pass, after the reader has been closed.
        For Each RowActive In CheckingTB.Rows
            RowActive.Item("ActBal") = AccountBal(RowActive.Item("ActID"))
        Next

        'SET UP TABLE FOR CREDIT LIST DISPLAY


        CreditTB = New DataTable("CredTB")

        With CreditTB
            .Columns.Add("ActID", GetType(System.Single))
            .Columns.Add("ActName")
            .Columns.Add("ActNum")
            .Columns.Add("DspName")
            .Columns.Add("ActNote")
            .Columns.Add("ActBal", GetType(System.Decimal))
            .Columns.Add("AutoSync")
        End With
        'SELECT CREDIT RECORDS, BUILD DataTable

        Dim cmdReadCr As New OleDb.OleDbCommand("SELECT Act_ID, Name, IsPreferred, IsArchived, Act_Number, Notes, AutoSync FROM " & _
                                               "Accounts WHERE Type = 'Credit' ORDER BY List_Position", pblConnectionObject)

        ' The same reader variable is reused. The checking reader was closed before this, so only
        ' one reader is open on the connection at a time.
        RstActive = cmdReadCr.ExecuteReader

        While RstActive.Read
            If RstActive.GetBoolean(2) Then Pref = " **" Else Pref = ""
            If RstActive.GetBoolean(3) Then Arch = " (archived)" Else Arch = ""

            RowActive = CreditTB.NewRow()
            RowActive("ActID") = RstActive.GetValue(0)
            RowActive("ActName") = RstActive.GetString(1) & Arch

            ActNumber = RstActive.GetString(4)
            RowActive("ActNum") = ActNumber
            If ActNumber.Length > 4 Then
                ActNumberX = "  (**" & ActNumber.Substring(ActNumber.Length - 4) & ")"
            ElseIf ActNumber.Length > 0 Then
                ActNumberX = "  (" & ActNumber & ")"
            Else
                ActNumberX = ""
            End If
            RowActive("DspName") = RowActive("ActName") & Pref & ActNumberX

            RowActive("ActNote") = RstActive.GetString(5)
            If RowActive("ActNote").ToString.Length > NoteLen Then
                CharCount = Math.Floor(RowActive("ActNote").ToString.Length / NoteLen)
                While CharCount >= 1
                    RowActive("ActNote") = RowActive("ActNote").ToString.Substring(0, NoteLen * CharCount) & Chr(10) & RowActive("ActNote").ToString.Substring(NoteLen * CharCount)
                    CharCount = CharCount - 1
                End While
            End If
            If RstActive.GetBoolean(6) Then
                RowActive("AutoSync") = "AutoSync"
                NumberOfSyncAct = True
            End If

            CreditTB.Rows.Add(RowActive)
        End While
        RstActive.Close()

        For Each RowActive In CreditTB.Rows
            ' Credit balances are shown with the opposite sign to the value AccountBal returns.
            ' For example, -250 is displayed as 250.
            RowActive.Item("ActBal") = AccountBal(RowActive.Item("ActID")) * -1
        Next

        'SET UP TABLE FOR SPECIAL LIST DISPLAY


        SpecialTB = New DataTable("CredTB")

        ' This table has no AutoSync column, and its query doesn't read that field.
        With SpecialTB
            .Columns.Add("ActID", GetType(System.Single))
            .Columns.Add("ActName")
            .Columns.Add("ActNum")
            .Columns.Add("DspName")
            .Columns.Add("ActNote")
            .Columns.Add("ActBal", GetType(System.Decimal))
        End With
        'SELECT SPECIAL RECORDS, BUILD DataTable

        Dim cmdReadSpec As New OleDb.OleDbCommand("SELECT Act_ID, Name, IsPreferred, IsArchived, Act_Number, Notes FROM " & _
                                               "Accounts WHERE Type = 'Special' ORDER BY List_Position", pblConnectionObject)

        RstActive = cmdReadSpec.ExecuteReader

        While RstActive.Read
            If RstActive.GetBoolean(2) Then Pref = " **" Else Pref = ""
            ' Special accounts never show an archived suffix, even though IsArchived is selected.
            Arch = ""

            RowActive = SpecialTB.NewRow()
            RowActive("ActID") = RstActive.GetValue(0)
            RowActive("ActName") = RstActive.GetString(1) & Arch

            ActNumber = RstActive.GetString(4)
            RowActive("ActNum") = ActNumber
            If ActNumber.Length > 4 Then
                ActNumberX = "  (**" & ActNumber.Substring(ActNumber.Length - 4) & ")"
            ElseIf ActNumber.Length > 0 And ActNumber <> "-" Then
                ActNumberX = "  (" & ActNumber & ")"
            Else
                ActNumberX = ""
            End If
            RowActive("DspName") = RowActive("ActName") & Pref & ActNumberX

            RowActive("ActNote") = RstActive.GetString(5)
            If RowActive("ActNote").ToString.Length > NoteLen Then
                CharCount = Math.Floor(RowActive("ActNote").ToString.Length / NoteLen)
                While CharCount >= 1
                    RowActive("ActNote") = RowActive("ActNote").ToString.Substring(0, NoteLen * CharCount) & Chr(10) & RowActive("ActNote").ToString.Substring(NoteLen * CharCount)
                    CharCount = CharCount - 1
                End While
            End If

            SpecialTB.Rows.Add(RowActive)
        End While
        RstActive.Close()

        ' Only the other-debt and receivables accounts get a balance, both with the sign flipped
        ' as for credit. Any other Special row keeps ActBal empty, so its balance cell shows
        ' blank.
        For Each RowActive In SpecialTB.Rows
            If CInt(RowActive("ActID")) = pblOtherDebtActID Then
                RowActive.Item("ActBal") = AccountBal(RowActive.Item("ActID")) * -1
            End If
            If CInt(RowActive("ActID")) = pblReceivablesActID Then
                RowActive.Item("ActBal") = AccountBal(RowActive.Item("ActID")) * -1
            End If
        Next

        pblConnectionObject.Close()

        ' With AutoGenerateColumns off, only the designer columns appear. The other table columns
        ' stay available to code by row index.
        ' Mono binds columns when DataSource is set (a later DataPropertyName is not rebound), so
        ' each DataSource follows its column names.
        dgvChecking.AutoGenerateColumns = False
        colChkAccount.DataPropertyName = "DspName"
        colChkBalance.DataPropertyName = "ActBal"
        colChkSync.DataPropertyName = "AutoSync"
        dgvChecking.DataSource = CheckingTB

        dgvCredit.AutoGenerateColumns = False
        colCrdAccount.DataPropertyName = "DspName"
        colCrdBalance.DataPropertyName = "ActBal"
        colCrdSync.DataPropertyName = "AutoSync"
        dgvCredit.DataSource = CreditTB

        dgvSpecial.AutoGenerateColumns = False
        colSpcAccount.DataPropertyName = "DspName"
        colSpcBalance.DataPropertyName = "ActBal"
        dgvSpecial.DataSource = SpecialTB
        ' Set only after all three readers are done, because either the checking or the credit
        ' loop may turn the flag on.
        cbtSync.Visible = NumberOfSyncAct

        ' Setting a current cell also selects it. These selections are cleared later by
        ' Refresh_AcctMgr or by the first Activated call.
        If CheckingTB.Rows.Count > 0 Then dgvChecking.CurrentCell = dgvChecking(0, 0)
        If CreditTB.Rows.Count > 0 Then dgvCredit.CurrentCell = dgvCredit(0, 0)
        dgvSpecial.CurrentCell = dgvSpecial(0, 0)

    End Sub

    ''' <summary>
    ''' Writes the same five values Load reads back. WindowState.ToString gives "Normal",
    ''' "Maximized" or "Minimized", and Load restores only the first two.
    ''' </summary>
    Private Sub AcctMgr_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        SaveWinSettings("AM", pblVersionName, Me.WindowState.ToString, Me.Location.X.ToString, Me.Location.Y.ToString, Me.Width.ToString, Me.Height.ToString, "")

    End Sub


    '--------------------------------------------------------------------------------------------------------
    'DISPLAY INFORMATION
    '--------------------------------------------------------------------------------------------------------

    Private Sub dgvChecking_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvChecking.CellClick

        'ACKNOWLEDGE ANY SELECTION BY CLEARING OTHER HIGHLIGHTS

        dgvCredit.ClearSelection()
        dgvSpecial.ClearSelection()

    End Sub

    ''' <summary>
    ''' Reads the clicked row through CurrentCell, sets the three selection fields directly instead
    ''' of calling FindSelected, and opens the ledger for that account.
    ''' </summary>
    Private Sub dgvChecking_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvChecking.CellDoubleClick

        ' SHORTCUT: ALLOW DOUBLE-CLICK ON LIST TO SHOW ACCOUNT LEDGER

        Dim CurrentRow As Integer = dgvChecking.CurrentCell.RowIndex

        SelectedActName = CheckingTB.Rows(CurrentRow)("ActName")
        ' The Single ActID is narrowed to the Integer field here.
        SelectedActID = CheckingTB.Rows(CurrentRow)("ActID")
        SelActType = "Checking"

        ShowLedger()

    End Sub

    Private Sub dgvCredit_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCredit.CellClick

        'ACKNOWLEDGE ANY SELECTION BY CLEARING OTHER HIGHLIGHTS

        dgvChecking.ClearSelection()
        dgvSpecial.ClearSelection()

    End Sub

    Private Sub dgvCredit_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCredit.CellDoubleClick

        ' SHORTCUT: ALLOW DOUBLE-CLICK ON LIST TO SHOW ACCOUNT LEDGER

        Dim CurrentRow As Integer = dgvCredit.CurrentCell.RowIndex

        SelectedActName = CreditTB.Rows(CurrentRow)("ActName")
        SelectedActID = CreditTB.Rows(CurrentRow)("ActID")
        SelActType = "Credit"

        ShowLedger()

    End Sub

    ''' <summary>
    ''' Same as the other click handlers: it clears the Checking and Credit grids so FindSelected
    ''' finds the Special selection.
    ''' </summary>
    Private Sub dgvSpecial_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSpecial.CellClick

        'ACKNOWLEDGE ANY SELECTION BY CLEARING OTHER HIGHLIGHTS

        dgvChecking.ClearSelection()
        dgvCredit.ClearSelection()

    End Sub

    Private Sub dgvSpecial_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSpecial.CellDoubleClick

        ' SHORTCUT: ALLOW DOUBLE-CLICK ON LIST TO SHOW ACCOUNT LEDGER

        Dim CurrentRow As Integer = dgvSpecial.CurrentCell.RowIndex

        SelectedActName = SpecialTB.Rows(CurrentRow)("ActName")
        SelectedActID = SpecialTB.Rows(CurrentRow)("ActID")
        SelActType = "Special"
        ShowLedger()

    End Sub


    '--------------------------------------------------------------------------------------------------------
    'ACTION BUTTONS
    '--------------------------------------------------------------------------------------------------------

    '-- ADD NEW ACCOUNT ----------------------------------------------------------------------------------

    Private Sub cbtNewAcct_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbtNewAcct.Click

        ' Refreshes only when AcctNew reports OK, so cancelling leaves the lists unchanged.
        Dim Budget As New AcctNew
        Budget.ShowDialog()
        If Budget.DialogResult = DialogResult.OK Then Refresh_AcctMgr()

    End Sub

    '--CHANGE ACCOUNT ----------------------------------------------------------------------------------

    Private Sub cbtChangeAcct_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbtChangeAcct.Click

        ' Fills SelectedActID, SelectedActName and SelActType from whichever grid has a selection.
        ' If none does, it sets CancelAction.
        FindSelected()

        If CancelAction Then Exit Sub

        ' IDs below 200 are handled as built-in Special accounts. Cash and other-debt may go on to
        ' the change dialog after the user confirms. Any other ID below 200 is refused.
        If SelectedActID < 200 Then
            Select Case SelectedActID
                Case pblCashActID, pblOtherDebtActID
                    If MsgBox("For Special accounts, only the Preferred indicator can be adjusted.", MsgBoxStyle.OkCancel, "Define Preferred?") = MsgBoxResult.Cancel Then Exit Sub
                Case Else
                    MsgBox("Special accounts can not be changed", MsgBoxStyle.Exclamation, "Invalid selection")
                    Exit Sub
            End Select
        End If

        Dim Budget As New AcctChange
        ' GetInput receives the account ID before the dialog is shown modally.
        Budget.GetInput(SelectedActID)
        Budget.ShowDialog()

        If Budget.DialogResult = DialogResult.OK Then Refresh_AcctMgr()

    End Sub

    '-- DELETE ACCOUNT ----------------------------------------------------------------------------------

    Private Sub cbtDeleteAcct_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbtDeleteAcct.Click

        ' The same selection step as for Change. The rules below are checked in order: no
        ' selection, built-in account, then preferred account. Only after all three does the
        ' confirmation dialog open.
        FindSelected()

        If CancelAction Then Exit Sub

        'CHECK FOR INVALID SELECTION

        If SelectedActID < 200 Then
            MsgBox("Special accounts cannot be deleted.", MsgBoxStyle.OkOnly, "Invalid Request")
            Exit Sub
        End If

        ' The preferred mark " **" is only in the shown name (DspName), not in SelectedActName.
        If CStr(If(SelActType = "Credit", dgvCredit, dgvChecking).CurrentRow.Cells(0).Value).Contains(" **") Then
            MsgBox("Preferred accounts cannot be deleted." & Chr(13) & Chr(13) & "First define another account as preferred, " & Chr(13) & _
                   "then delete this account.", MsgBoxStyle.OkOnly, "Invalid Request")
            Exit Sub
        End If


        Dim DeleteALL As New DelOrArchAct(SelectedActName)
        DeleteALL.ShowDialog()                       'ACCOUNT DELETE CONFIRMATION ALERT

        ' The dialog's ArchiveAct property chooses between the two branches below. Cancel leaves
        ' the account untouched.
        If DeleteALL.DialogResult = DialogResult.Cancel Then Exit Sub

        '------------------------------------------------------------------------------------------------------------------
        'EXECUTE ARCHIVE OR DELETE AND REFRESH DISPLAY LIST
        '------------------------------------------------------------------------------------------------------------------

        If DeleteALL.ArchiveAct Then

            '----------------------------------------------------------------------------------------------
            'MAKE COMMAND STRING TO ARCHIVE THE ACCOUNT
            '----------------------------------------------------------------------------------------------

            Dim cmdUpdate As New OleDb.OleDbCommand("UPDATE Accounts SET IsArchived = @Arch, Modified = @Modified " & _
                                                    "WHERE Act_ID = @ActID", pblConnectionObject)
            ' OleDb binds parameters by position, not by name. The AddWithValue calls must stay in
            ' the same order as the placeholders in the SQL.
            cmdUpdate.Parameters.AddWithValue("@Arch", True).OleDbType = OleDb.OleDbType.Boolean
            cmdUpdate.Parameters.AddWithValue("@Modified", Today).OleDbType = OleDb.OleDbType.Date
            cmdUpdate.Parameters.AddWithValue("@ActID", SelectedActID).OleDbType = OleDb.OleDbType.Integer

            pblConnectionObject.Open()

            cmdUpdate.ExecuteNonQuery()

            pblConnectionObject.Close()


        Else

            '----------------------------------------------------------------------------------------------
            'MAKE COMMAND STRING TO CHANGE TRANSACTIONS TO GENERIC DELETED ACCOUNT 
            '----------------------------------------------------------------------------------------------

            pblConnectionObject.Open()

            ' Transactions are moved to a generic deleted account before the account row is
            ' removed, so no transaction keeps the old Act_ID. Credit accounts use the credit
            ' placeholder account, and every other type uses the checking one.
            Dim cmdUpdate As New OleDb.OleDbCommand("UPDATE Trans_Account SET Act_ID = @GenAct WHERE Act_ID = @ActID", pblConnectionObject)

            If SelActType = "Credit" Then
                cmdUpdate.Parameters.AddWithValue("@GenAct", pblCrdDelActID).OleDbType = OleDb.OleDbType.Integer
            Else
                cmdUpdate.Parameters.AddWithValue("@GenAct", pblChkDelActID).OleDbType = OleDb.OleDbType.Integer
            End If
            cmdUpdate.Parameters.AddWithValue("@ActID", SelectedActID).OleDbType = OleDb.OleDbType.Integer

            cmdUpdate.ExecuteNonQuery()

            ' Runs after the transaction update on the same open connection. Reversing the two
            ' commands would briefly leave transactions pointing at an account that no longer
            ' exists.
            Dim cmdDelete As New OleDb.OleDbCommand("DELETE FROM Accounts WHERE Act_ID = @ActID", pblConnectionObject)
            cmdDelete.Parameters.AddWithValue("@ActID", SelectedActID).OleDbType = OleDb.OleDbType.Integer
            cmdDelete.ExecuteNonQuery()

            pblConnectionObject.Close()

        End If

        ' Runs after both branches, so an archived account reappears with its " (archived)" suffix
        ' and a deleted one disappears.
        Refresh_AcctMgr()

    End Sub

    '--SAVE SORT ORDER ----------------------------------------------------------------------------------

    Private Sub cbtOrder_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbtOrder.Click

        'CONFIRM THAT ACCOUNTS ARE TO BE REORDERED

        If MsgBox("Save new sort order of accounts?", MsgBoxStyle.YesNo, "Change sort order") = MsgBoxResult.No Then Exit Sub

        ' Saves the in-memory order that the up and down buttons change. Moving rows alone writes
        ' nothing to the database.
        pblConnectionObject.Open()

        Dim CmdUpdt As OleDb.OleDbCommand
        Dim RowCtr As Integer

        ' Positions are numbered 1 to n separately for each type. For example, three checking
        ' accounts get 1, 2 and 3, and the credit accounts start again at 1. Refresh_Lists sorts
        ' within a single Type, so positions only need to be unique per type. Special accounts are
        ' not renumbered.
        For RowCtr = 1 To CheckingTB.Rows.Count
            CmdUpdt = New OleDb.OleDbCommand("UPDATE Accounts SET List_Position = @ListPos WHERE Act_ID = @ActID", pblConnectionObject)
            ' These parameters take default types, and the ID goes in as the table's Single value.
            ' Their order matches the placeholder order, as OleDb requires.
            CmdUpdt.Parameters.AddWithValue("@ListPos", RowCtr)
            CmdUpdt.Parameters.AddWithValue("@ActID", CheckingTB.Rows(RowCtr - 1)("ActID"))
            CmdUpdt.ExecuteNonQuery()
        Next RowCtr

        For RowCtr = 1 To CreditTB.Rows.Count
            CmdUpdt = New OleDb.OleDbCommand("UPDATE Accounts SET List_Position = @ListPos WHERE Act_ID = @ActID", pblConnectionObject)
            CmdUpdt.Parameters.AddWithValue("@ListPos", RowCtr)
            CmdUpdt.Parameters.AddWithValue("@ActID", CreditTB.Rows(RowCtr - 1)("ActID"))
            CmdUpdt.ExecuteNonQuery()
        Next RowCtr

        pblConnectionObject.Close()

        MsgBox("New sort order saved.")

    End Sub

    '--ADJUST ORDER ----------------------------------------------------------------------------------

    Private Sub cbtUpChecking_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbtUpChecking.Click

        ' The SelectedCells check stops a move when the user has not picked a row in this grid,
        ' for example after clicking another grid cleared it.
        If CheckingTB.Rows.Count > 0 And dgvChecking.SelectedCells.Count > 0 Then
            Dim CurrentRow As Integer = dgvChecking.CurrentCell.RowIndex

            ' Row 0 has no row above it, so the move is refused before any row is removed.
            If CurrentRow = 0 Then MsgBox("First item cannot be moved up.", MsgBoxStyle.OkOnly, "Invalid Request") : Exit Sub
            Dim RowTemp As DataRow = CheckingTB.Rows(CurrentRow)
            ' The values are copied out before RemoveAt, because the removed row is detached from
            ' the table. Writing them back lets InsertAt put the same row one place higher with
            ' its data.
            Dim Temps() As Object = RowTemp.ItemArray
            CheckingTB.Rows.RemoveAt(CurrentRow)
            RowTemp.ItemArray = Temps
            CheckingTB.Rows.InsertAt(RowTemp, CurrentRow - 1)
            ' Moving the current cell with the row lets repeated clicks keep moving the same
            ' account. For example, a row at index 3 moves to 2 and the cursor follows.
            dgvChecking.CurrentCell = dgvChecking(0, CurrentRow - 1)

        Else
            MsgBox("You must select an account to move.", MsgBoxStyle.OkOnly, "Invalid Request")
        End If

    End Sub

    Private Sub cbtDownChecking_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbtDownChecking.Click

        If CheckingTB.Rows.Count > 0 And dgvChecking.SelectedCells.Count > 0 Then
            Dim CurrentRow As Integer = dgvChecking.CurrentCell.RowIndex

            ' The last row has no row below it to swap with. The >= test also refuses any index
            ' past the end.
            If CurrentRow >= CheckingTB.Rows.Count - 1 Then MsgBox("Last item cannot be moved down.", MsgBoxStyle.OkOnly, "Invalid Request") : Exit Sub
            Dim RowTemp As DataRow = CheckingTB.Rows(CurrentRow)
            Dim Temps() As Object = RowTemp.ItemArray
            CheckingTB.Rows.RemoveAt(CurrentRow)
            RowTemp.ItemArray = Temps
            CheckingTB.Rows.InsertAt(RowTemp, CurrentRow + 1)
            ' Moves the cursor with the row, one place lower, so the next click moves the same
            ' account again.
            dgvChecking.CurrentCell = dgvChecking(0, CurrentRow + 1)

        Else
            MsgBox("You must select an account to move.", MsgBoxStyle.OkOnly, "Invalid Request")
        End If

    End Sub

    ''' <summary>
    ''' Same steps as for the checking grid, using the credit table and grid.
    ''' </summary>
    Private Sub cbtUpCredit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbtUpCredit.Click

        If CreditTB.Rows.Count > 0 And dgvCredit.SelectedCells.Count > 0 Then
            Dim CurrentRow As Integer = dgvCredit.CurrentCell.RowIndex

            If CurrentRow = 0 Then MsgBox("First item cannot be moved up.", MsgBoxStyle.OkOnly, "Invalid Request") : Exit Sub
            Dim RowTemp As DataRow = CreditTB.Rows(CurrentRow)
            Dim Temps() As Object = RowTemp.ItemArray
            CreditTB.Rows.RemoveAt(CurrentRow)
            RowTemp.ItemArray = Temps
            CreditTB.Rows.InsertAt(RowTemp, CurrentRow - 1)
            dgvCredit.CurrentCell = dgvCredit(0, CurrentRow - 1)

        Else
            MsgBox("You must select an account to move.", MsgBoxStyle.OkOnly, "Invalid Request")
        End If

    End Sub

    ''' <summary>
    ''' Same steps as for moving a checking row down, using the credit table and grid.
    ''' </summary>
    Private Sub cbtDownCredit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbtDownCredit.Click

        If CreditTB.Rows.Count > 0 And dgvCredit.SelectedCells.Count > 0 Then
            Dim CurrentRow As Integer = dgvCredit.CurrentCell.RowIndex

            If CurrentRow >= CreditTB.Rows.Count - 1 Then MsgBox("Last item cannot be moved down.", MsgBoxStyle.OkOnly, "Invalid Request") : Exit Sub
            Dim RowTemp As DataRow = CreditTB.Rows(CurrentRow)
            Dim Temps() As Object = RowTemp.ItemArray
            CreditTB.Rows.RemoveAt(CurrentRow)
            RowTemp.ItemArray = Temps
            CreditTB.Rows.InsertAt(RowTemp, CurrentRow + 1)
            dgvCredit.CurrentCell = dgvCredit(0, CurrentRow + 1)

        Else
            MsgBox("You must select an account to move.", MsgBoxStyle.OkOnly, "Invalid Request")
        End If

    End Sub


    '-- VIEW LEDGER ----------------------------------------------------------------------------------

    Private Sub cbtLedger_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbtLedger.Click

        ' Unlike the double-click shortcut, this button takes the account from whichever grid
        ' currently has a selection.
        FindSelected()

        If CancelAction Then Exit Sub

        ShowLedger()

    End Sub

    ''' <summary>
    ''' Uses the three selection fields as they stand. Callers must set them first, either through
    ''' FindSelected or a double-click handler.
    ''' </summary>
    Private Sub ShowLedger()
        Dim Budget As New AccountLedger(SelActType, SelectedActID, SelectedActName)
        ' ActiveForm is the application's active window, so the ledger opens as an MDI child of
        ' that window rather than of this form.
        Budget.MdiParent = ActiveForm
        Budget.Show()
    End Sub

    '-- HELP ----------------------------------------------------------------------------------

    Private Sub cbtHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbtHelp.Click
        ' Opens the user manual at the section for this screen, as an MDI child of the active
        ' window.
        Dim Budget As New HelpView("UserManual", "5. Managing Accounts")
        Budget.MdiParent = ActiveForm
        Budget.Show()
    End Sub

    '-- LOCATE SELECTED ACCOUNT ID AND NAME AND TYPE --------------------------------------------------------------------------

    Private Sub FindSelected()

        ' All outputs are reset first, so a failed lookup never leaves a previous account's ID or
        ' name behind.
        CancelAction = False

        SelectedActID = 0            'CLEAR SELECTION INFORMATION
        SelectedActName = ""
        SelActType = ""

        ' Grids are checked in order Checking, Credit, Special, and the first one with a selection
        ' wins. The click handlers keep the other two clear, so normally only one matches.
        If dgvChecking.SelectedCells.Count > 0 Then
            SelectedActID = CheckingTB.Rows(dgvChecking.CurrentCell.RowIndex)("ActID")
            SelectedActName = CheckingTB.Rows(dgvChecking.CurrentCell.RowIndex)("ActName")
            SelActType = "Checking"
        ElseIf dgvCredit.SelectedCells.Count > 0 Then
            SelectedActID = CreditTB.Rows(dgvCredit.CurrentCell.RowIndex)("ActID")
            SelectedActName = CreditTB.Rows(dgvCredit.CurrentCell.RowIndex)("ActName")
            SelActType = "Credit"
        ElseIf dgvSpecial.SelectedCells.Count > 0 Then
            SelectedActID = SpecialTB.Rows(dgvSpecial.CurrentCell.RowIndex)("ActID")
            SelectedActName = SpecialTB.Rows(dgvSpecial.CurrentCell.RowIndex)("ActName")
            SelActType = "Special"
        Else
            MsgBox("No account selected", MsgBoxStyle.OkOnly, "Invalid Request")
            ' Callers check this flag and stop right after the call.
            CancelAction = True
            Exit Sub
        End If

    End Sub

    Private Sub cbtImport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbtImport.Click

        FindSelected()

        If CancelAction Then Exit Sub

        ' UploadType picks the import format. Its list index selects an importer below, and an
        ' index outside 0 to 3 imports nothing.
        Dim Budget2 As New UploadType
        Budget2.ShowDialog()

        If Budget2.DialogResult = DialogResult.OK Then
            Select Case Budget2.lsbTypes.SelectedIndex
                Case 0
                    Dim Budget As New UploadOFX_QIF()
                    ' Indexes 0 and 1 both open the OFX importer for the selected account, and
                    ' index 2 opens the same form in QIF mode.
                    Budget.GetInput(SelectedActID, "OFX")
                    Budget.ShowDialog()
                Case 1
                    Dim OFXDownload As New UploadOFX_QIF()
                    OFXDownload.GetInput(SelectedActID, "OFX")
                    OFXDownload.ShowDialog()
                Case 2
                    Dim Budget As New UploadOFX_QIF()
                    Budget.GetInput(SelectedActID, "QIF")
                    Budget.ShowDialog()
                Case 3
                    ' The text importer takes the account ID through its constructor instead of
                    ' through GetInput.
                    Dim Budget As New UploadTXT(SelectedActID)
                    Budget.ShowDialog()
            End Select
        End If

    End Sub

    ''' <summary>
    ''' The button is visible only when Refresh_Lists found an AutoSync account. The sync starts
    ''' only after the user confirms with OK.
    ''' </summary>
    Private Sub cbtSync_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbtSync.Click

        If MsgBox("Automatically import transactions for your AutoSync accounts?", MsgBoxStyle.OkCancel, "AutoSync?") = MsgBoxResult.Ok Then AutoSync()

    End Sub

End Class
