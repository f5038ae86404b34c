Imports System.Data.OleDb
Imports ADODB
Imports ADOX
Imports System.IO
Public Class ChangeName
    Dim ValidName As Boolean
    Private Sub ChangeName_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '-----------------------------------------------------
        'Initialize the form
        '-----------------------------------------------------

        txbName.Text = pblVersionName
        ' The loaded name has not been through Validating yet, so it starts out accepted.
        ValidName = True
    End Sub

    Private Sub cbtOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtOK.Click

        '-----------------------------------------------------
        'Change the name
        '-----------------------------------------------------

        Dim Dirname, NewPath, StrOldName, VrName As String

        ' The renamed file stays in the folder of the current file with an .mdb extension, e.g.
        ' C:\Budgets\Home.mdb renamed to Family becomes C:\Budgets\Family.mdb.
        Dirname = Directory.GetParent(ReadSettingsFile("BudgetVersion", pblVersionName, 3, pblUsrConfigFile)).ToString
        NewPath = Dirname & "\" & txbName.Text & ".mdb"

        'Make sure the new name has not been used
        If txbName.Text = "" Then
            MsgBox("You must enter a Name.", vbCritical, "Missing information")
            txbName.Focus()
            Exit Sub
        ElseIf ValidName = False Then
            'Do not let user leave if not valid ending the file name
            txbName.Focus()
            Exit Sub
        ElseIf File.Exists(NewPath) Then
            MsgBox("File name already exists.", vbCritical, "Invalid name")
            txbName.Focus()
            Exit Sub
        End If

        'Change names on the file and configuration file
        StrOldName = ReadSettingsFile("BudgetVersion", pblVersionName, 3, pblUsrConfigFile)
        ' The file is moved before any settings are written, so if the move throws, the settings
        ' file is left as it was.
        File.Move(StrOldName, NewPath)
        ' Drop the old name's BudgetVersion entry, then add one for the new name that points at
        ' the moved file.
        UpdateSettingsFile("BudgetVersion", pblVersionName, "", 3, True, pblUsrConfigFile)
        UpdateSettingsFile("BudgetVersion", txbName.Text, NewPath, 3, False, pblUsrConfigFile)
        UpdateSettingsFile("DefaultVersion", txbName.Text, "", 2, False, pblUsrConfigFile)

        'Change all the links.
        Do
            ' Every read here keys on pblVersionName, which still holds the old name until the
            ' end. The loop ends only when no section still has an entry for the old name, so each
            ' pass must remove that entry before the next read.
            VrName = ReadSettingsFile("", pblVersionName, 1, pblUsrConfigFile)
            If VrName <> "" Then
                StrOldName = ReadSettingsFile(VrName, pblVersionName, 3, pblUsrConfigFile)
                UpdateSettingsFile(VrName, pblVersionName, "", 3, True, pblUsrConfigFile)
                ' The stored value is carried over unchanged under the new name.
                UpdateSettingsFile(VrName, txbName.Text, StrOldName, 3, False, pblUsrConfigFile)
            End If
        Loop While VrName <> ""

        'Set the ConnectionObject
        pblConnectionObject = New OleDbConnection _
            ("provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & NewPath)

        'Return the modifed DB name and indicate new name is now the current name
        pblVersionName = txbName.Text
        Me.DialogResult = DialogResult.OK
        Me.Close()
        Exit Sub

    End Sub

    Private Sub cbtCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtCancel.Click
        '-----------------------------------------------------
        'Exit, return 'Canncel'
        '-----------------------------------------------------

        Me.DialogResult = DialogResult.Cancel
        Me.Close()
        Exit Sub
    End Sub

    Private Sub txbName_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txbName.Validating

        '-----------------------------------------------------
        'Make sure name entered is a legal Windows filename
        '-----------------------------------------------------

        Dim Invalid() As Char
        Dim Statusflag As Integer
        Invalid = "`~!@#$%^&*()=+[{]}\|;:,<.>/?""".ToCharArray
        ' Returns -1 when none of the listed characters appear; any other position blocks the
        ' name, e.g. "Home/Car" gives 4.
        Statusflag = txbName.Text.LastIndexOfAny(Invalid)

        If Statusflag > -1 Then
            ' Cancelling keeps focus in the box and skips Validated, so ValidName stays false
            ' until the name is corrected.
            e.Cancel = True
            ValidName = False
            txbName.Focus()
            ErrorProviderName.SetError(txbName, _
                "Name cannot include any of the following characters: " & _
                "`~!@#$%^&*()=+[{]}\|;:,<.>/?""")
        End If


    End Sub

    Private Sub txbName_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txbName.Validated

        '-----------------------------------------------------
        'Set valid flag and clear error display if OK
        '-----------------------------------------------------

        ValidName = True

        ' An empty message clears the error icon.
        ErrorProviderName.SetError(txbName, "")

    End Sub

    '-----------------------------------------------------
    'Visual enhancement to show all the text when focus is gained
    '-----------------------------------------------------

    Private Sub txbName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txbName.GotFocus
        txbName.SelectAll()
    End Sub

End Class
