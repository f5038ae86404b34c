' Copies the current budget version's database to a new .mdb file under a new name, then
' duplicates the user config entries for that version under the new name. The form is filled from
' the shared pblVersionName and the config file on load. The OK handler checks the name, folder
' and password, copies the file, rewrites the settings, and then repoints the shared connection
' and version name at the copy before saving the password. ValidName is set only by the name box's
' validation events, and the OK handler reads it.
Imports System.Math
Imports System.IO
Imports System.Data.SqlClient
Imports ADODB
Imports System.Security.Cryptography
Imports System.Data.OleDb
Imports System.Drawing.Printing

Public Class CopyVers
    ''' <summary>
    ''' Starts False and becomes True only when txbName passes validation, so OK refuses to proceed
    ''' until the name box has been validated.
    ''' </summary>
    Dim ValidName As Boolean

    Private Sub CopyVers_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txbOrigVers.Text = pblVersionName
        ' Suggests the folder that holds the current version's database file as the default place
        ' for the copy.
        txbFilePath.Text = Directory.GetParent(ReadSettingsFile("BudgetVersion", pblVersionName, 3, pblUsrConfigFile)).ToString
    End Sub

    Private Sub cbtOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtOK.Click
        Dim chars As Char() = "`~!@#$%^&*()=+[{]}\|;:,<.>/?"" '".ToCharArray()
        ' Checking this path for existence first matters because File.Copy below is called without
        ' overwrite and would throw if the file were already there.
        Dim NewFilePath As String = txbFilePath.Text & "\" & txbName.Text & ".mdb"
        If txbName.Text = "" Or txbFilePath.Text = "" Then
            MsgBox("You must enter a Name and Filepath.", MsgBoxStyle.Critical, "Missing information")
            txbName.Focus()
        ElseIf ValidName = False Then
            txbName.Focus()
        ElseIf System.IO.File.Exists(NewFilePath) Then
            MsgBox("File name already exists.", MsgBoxStyle.Critical, "Invalid name")
            txbName.Focus()
        ElseIf txbPassword.Text.LastIndexOfAny(chars) > -1 Then
            MsgBox("Password cannot include spaces or any of the following characters: `~!@#$%^&*()=+[{]}\|;:,<.>/?"" '", MsgBoxStyle.Critical, "Invalid entry")
            txbPassword.Focus()
        ElseIf txbPassword.Text <> txbPasswordRpt.Text Then
            MsgBox("Passwords must match exactly", MsgBoxStyle.Critical, "Invalid entry")
            txbPassword.Focus()
        Else
            Me.Cursor = Cursors.WaitCursor
            'copy the db file
            Dim strOldFile As String = ReadSettingsFile("BudgetVersion", pblVersionName, 3, pblUsrConfigFile)
            System.IO.File.Copy(strOldFile, NewFilePath)
            'update user config settings and pblVersionName
            UpdateSettingsFile("DefaultVersion", txbName.Text, "", 2, False, pblUsrConfigFile)

            'update all keys with this version name to the new name
            'get all settings for this version
            Dim intCount As Integer = 0
            Dim OpenFile As StreamReader = New StreamReader(pblUsrConfigFile)
            Dim strReadLine2, strReadLine As String
            Dim pos As Integer
            ' The first pass only counts matching entries so the array below can be sized; if none
            ' match, the array is empty and the update loop does nothing.
            While OpenFile.Peek() >= 0
                strReadLine2 = OpenFile.ReadLine
                If strReadLine2.Length > 16 Then
                    pos = strReadLine2.IndexOf(">", 16)
                    ' Takes the text from index 16 up to the first '>' after it. For example, if
                    ' that text reads "Main" and pblVersionName is "Main", the line counts as
                    ' belonging to the current version.
                    strReadLine = strReadLine2.Substring(16, pos - 16)
                    If strReadLine = pblVersionName Then intCount = intCount + 1
                End If
            End While
            OpenFile.Close()
            Dim arrKeyNames(0 To intCount - 1) As String
            Dim strKeyName, strValue As String
            intCount = 0
            OpenFile = New StreamReader(pblUsrConfigFile)
            While OpenFile.Peek() >= 0
                strReadLine2 = OpenFile.ReadLine
                If strReadLine2.Length > 16 Then
                    pos = strReadLine2.IndexOf(">", 16)
                    strReadLine = strReadLine2.Substring(16, pos - 16)
                    If strReadLine = pblVersionName Then
                        'save the key for rewriting
                        strKeyName = strReadLine2.Substring(1, 14)
                        arrKeyNames(intCount) = strKeyName.Trim
                        intCount = intCount + 1
                    End If
                End If
            End While
            ' Every key is gathered and the reader closed before the loop below writes to the same
            ' file.
            OpenFile.Close()
            'update settings
            For Each strKeyName In arrKeyNames
                strValue = ReadSettingsFile(strKeyName, pblVersionName, 3, pblUsrConfigFile)
                UpdateSettingsFile(strKeyName, txbName.Text, strValue, 3, False, pblUsrConfigFile)
            Next
            ' This runs after the loop so the new file's path replaces any path copied from the
            ' old version's BudgetVersion entry.
            UpdateSettingsFile("BudgetVersion", txbName.Text, NewFilePath, 3, False, pblUsrConfigFile)
            'connect to new db file
            pblConnectionObject = New OleDb.OleDbConnection("provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & NewFilePath)
            ' The connection and version name are switched to the copy before SavePassword, which
            ' receives that connection.
            pblVersionName = txbName.Text
            'add the password
            SavePassword(txbName.Text, pblConnectionObject, txbPassword.Text)
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub cbtCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub cbtFilePath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtFilePath.Click
        ' Opens the browser at the folder currently typed in the box.
        FolderBrowserDialog1.SelectedPath = txbFilePath.Text
        Dim result As DialogResult = FolderBrowserDialog1.ShowDialog()
        If result = DialogResult.OK Then
            txbFilePath.Text = FolderBrowserDialog1.SelectedPath
        End If
    End Sub

    Private Sub txbName_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txbName.Validating
        Dim chars As Char() = "`~!@#$%^&*()=+[{]}\|;:,<.>/?""".ToCharArray()
        ' Cancelling keeps focus in the box, and the error icon stays until a later validation
        ' succeeds.
        If txbName.Text.LastIndexOfAny(chars) > -1 Then
            e.Cancel = True
            ValidName = False
            txbName.Focus()
            Me.ErrorProviderName.SetError(txbName, "Name cannot include any of the following characters: `~!@#$%^&*()=+[{]}\|;:,<.>/?" & """")
        End If
    End Sub

    Private Sub txbName_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txbName.Validated
        ValidName = True
        ' Clears any error left by an earlier failed validation.
        Me.ErrorProviderName.SetError(txbName, "")
    End Sub

    Private Sub txbName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txbName.GotFocus
        ' Because the error paths return focus here, the rejected text is selected and can be
        ' retyped at once.
        txbName.SelectAll()
    End Sub

    Private Sub txbPassword_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txbPassword.GotFocus
        txbPassword.SelectAll()
    End Sub
End Class
