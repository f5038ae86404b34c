''' <summary>
''' Copies the current budget version's database file to a "&lt;version&gt;_backup.mdb" file in a
''' folder the user picks. On load, the destination folder defaults to the parent folder of the
''' database path stored under the BudgetVersion entry of the user config file. OK builds the target
''' path, asks before replacing an existing backup, copies the file and closes with DialogResult OK.
''' An IO or access error keeps the dialog open, and Cancel closes with DialogResult Cancel.
''' </summary>
Public Class BackupVers

    Private Sub BackupVers_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txbOrigVers.Text = pblVersionName
        txbFilePath.Text = _
              IO.Directory.GetParent(ReadSettingsFile("BudgetVersion", pblVersionName, 3, pblUsrConfigFile)).ToString
    End Sub


    Private Sub cbtOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtOK.Click
        ' The file name always comes from pblVersionName, and only the folder is editable: folder
        ' C:\Data with version Home gives C:\Data\Home_backup.mdb.
        Dim strNewFile As String = txbFilePath.Text & "\" & pblVersionName & "_backup.mdb"
        If IO.File.Exists(strNewFile) Then
            Dim answer As Integer
            answer = MsgBox("The backup file already exists.  Do you want to replace it?", MsgBoxStyle.YesNo, _
                           "Confirm overwrite")
            If answer = vbNo Then
                Exit Sub
            End If
        End If
        ' Change the mouse to an hourglass
        Me.Cursor = Cursors.WaitCursor
        Dim strOldFile As String = ReadSettingsFile("BudgetVersion", pblVersionName, 3, pblUsrConfigFile)
        Try
            ' Overwrite is True because the user has already agreed to replace any existing
            ' backup; without it, Copy throws when the target exists.
            IO.File.Copy(strOldFile, strNewFile, True)
        Catch ex As Exception When TypeOf ex Is IO.IOException OrElse TypeOf ex Is UnauthorizedAccessException
            ' The cursor is reset only here, because the success path closes the form; leaving
            ' with Exit Sub keeps the dialog open so another folder can be chosen.
            Me.Cursor = Cursors.Default
            MsgBox("The backup could not be made: " & ex.Message, MsgBoxStyle.Exclamation, "Backup failed")
            Exit Sub
        End Try
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub


    Private Sub cbtCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub cbtFilePath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtFilePath.Click
        ' The browser opens at the folder already typed, and the text box changes only when the
        ' user confirms with OK.
        FolderBrowserDialog1.SelectedPath = txbFilePath.Text
        Dim answer As Windows.Forms.DialogResult = FolderBrowserDialog1.ShowDialog
        If answer = Windows.Forms.DialogResult.OK Then
            txbFilePath.Text = FolderBrowserDialog1.SelectedPath
        End If
    End Sub
End Class
