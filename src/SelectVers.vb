' Shows the registered budget versions as a modal dialog and reports the user's choice through
' DialogResult and SelectedVers. Select and Browse close with OK and leave the chosen name in
' SelectedVers, Initialize closes with Retry, and Cancel closes with Cancel. The constructor's
' CurVers is kept so the Load-time list refresh can preselect that entry. Browse registers a
' database file in pblUsrConfigFile through PublicRoutines. Delete keeps the dialog open, removes
' the file, then purges the version's config references and redraws the list.
#Region " Option Statements "

Option Explicit On
Option Strict On

#End Region

#Region " Imports Statements "

Imports System.Data.OleDb

#End Region

Partial Public Class SelectVers

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' CurVers is only stored here; it is read later when Load calls RefreshList to choose the
    ''' preselected row.
    ''' </summary>
    Public Sub New(ByVal CurVers As String)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        CurrentVers = CurVers
    End Sub

#End Region

    Dim CurrentVers As String
    ''' <summary>
    ''' The caller reads this after an OK result. Delete also writes the name it is removing here,
    ''' so it can differ from the final choice while the dialog stays open.
    ''' </summary>
    Friend SelectedVers As String

#Region " Form Events "

    Private Sub SelectVers_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        RefreshList()
        ' The count is checked after RefreshList has filled the list, so an empty registry gets
        ' the message and focus moves to Initialize.
        If lsbVersions.Items.Count <= 0 Then
            MsgBox("There are no existing registered budget versions." & Chr(13) & _
            "Please initialize a new version, or browse your hard drive to find and register existing versions.", MsgBoxStyle.Information, "No registered versions.")
            cbtInitialize.Select()
        End If
    End Sub

#End Region

#Region " Form Actions "

    ' Display list of existing versions.
    Private Sub RefreshList()
        lsbVersions.Items.Clear()
        Dim VersList As String() = CType(PublicRoutines.GetVersionList(), String())
        ' An upper bound of -1 means GetVersionList returned no entries, so nothing is added and
        ' nothing is selected.
        If VersList.GetUpperBound(0) > -1 Then
            lsbVersions.Items.AddRange(VersList)
            ' Every entry is compared, so the last one equal to CurrentVers becomes the selection;
            ' if none match, no row is selected.
            For I As Integer = 0 To VersList.GetUpperBound(0)
                If VersList(I) = CurrentVers Then
                    lsbVersions.SelectedIndex = I
                End If
            Next
        End If
    End Sub

    Private Sub cbtSelect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbtSelect.Click
        If lsbVersions.SelectedIndex > -1 Then
            SelectedVers = CType(lsbVersions.SelectedItem, String)
            Me.DialogResult = DialogResult.OK
            Me.Close()
        Else
            MsgBox("You must select a version.", MsgBoxStyle.Exclamation, "No selection")
        End If
    End Sub

    Private Sub cbtCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbtCancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub cbtBrowse_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbtBrowse.Click
        Dim CurrentPath As String
        OpenFileDialog1.Title = "Select the desired budget database file"
        Dim Ret As DialogResult = OpenFileDialog1.ShowDialog()
        If Ret = DialogResult.OK Then
            CurrentPath = OpenFileDialog1.FileName()
            ' The version name comes from the file name, e.g. "C:\Data\Budget2.mdb" gives
            ' "Budget2.mdb", and removing four characters from the last "." gives "Budget2".
            SelectedVers = CurrentPath.Substring(CurrentPath.LastIndexOfAny({"\"c, "/"c}) + 1)
            SelectedVers = SelectedVers.Remove(SelectedVers.LastIndexOf("."), 4)
            ' The name is registered against the full path under BudgetVersion before the dialog
            ' closes, so the caller can look it up afterwards.
            PublicRoutines.UpdateSettingsFile("BudgetVersion", SelectedVers, CurrentPath, 3, False, pblUsrConfigFile)
            Me.DialogResult = DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub cbtDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbtDelete.Click
        Dim VersPath As String
        Dim CurVersName As String
        If lsbVersions.SelectedIndex > -1 Then
            SelectedVers = CType(lsbVersions.SelectedItem, String)
            ' pblVersionName is compared so that the version currently open is refused.
            If SelectedVers = pblVersionName Then
                MsgBox("The current version cannot be deleted.  Please select and open a different version first." _
                , MsgBoxStyle.Exclamation, "Invalid selection")
            Else
                VersPath = PublicRoutines.ReadSettingsFile("BudgetVersion", SelectedVers, 3, pblUsrConfigFile)
                ' Do an integrity check to make sure that we're not about to delete a different versions DB
                CurVersName = VersPath.Substring(VersPath.LastIndexOfAny({"\"c, "/"c}) + 1)
                CurVersName = CurVersName.Remove(CurVersName.LastIndexOf("."), 4)
                If CurVersName = SelectedVers Then
                    ' When the registered file no longer exists, only the config references are
                    ' removed.
                    If System.IO.File.Exists(VersPath) Then
                        Dim SelDBCnn As New OleDbConnection("provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & VersPath)
                        ' Confirmation is left to DeleteVers, which receives the connection; only
                        ' an OK result sends the file to the Recycle Bin.
                        Dim DelDBDlg As New DeleteVers(SelectedVers, SelDBCnn)
                        DelDBDlg.ShowDialog()
                        If DelDBDlg.DialogResult = DialogResult.OK Then
                            My.Computer.FileSystem.DeleteFile(VersPath, Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.SendToRecycleBin)
                            CleanConfigFile()
                        End If
                    Else
                        CleanConfigFile()
                    End If
                Else
                    MsgBox("Corrupted database path." &
                    "  The database file referenced by this version does not match the version name." &
                    Chr(10) & Chr(10) &
                    "Before you can delete the version, you must first correct the reference by clicking " &
                    "Browse and identifying the correct path for the version you want to delete.  After this " &
                    "is done, you can return to this screen and delete the version." &
                    Chr(10) & Chr(10) &
                    "Note that the name of the database file must match the name of the version.  If it " &
                    "has been changed for some reason, first manually change it back (through Windows Explorer) " &
                    "to match the version name and then do the Browse step above.", MsgBoxStyle.Critical, "Delete cancelled")
                End If
            End If
        Else
            MsgBox("You must select a version.", MsgBoxStyle.Exclamation, "No selection")
        End If
    End Sub

    Private Sub cbtInitialize_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbtInitialize.Click
        ' Retry lets the caller tell a request for a new version apart from OK and Cancel.
        Me.DialogResult = DialogResult.Retry
        Me.Close()
    End Sub

    Private Sub CleanConfigFile()
        ' Loop until we delete all references to current version
        Dim RefVersDate As String
        ' Each non-empty value read back for SelectedVers is passed to UpdateSettingsFile with
        ' True. The loop ends only when a read returns an empty string, so each update must remove
        ' the reference it was given.
        Do
            RefVersDate = PublicRoutines.ReadSettingsFile("", SelectedVers, 1, pblUsrConfigFile)
            If RefVersDate <> "" Then
                PublicRoutines.UpdateSettingsFile(RefVersDate, SelectedVers, "", 3, True, pblUsrConfigFile)
            End If
        Loop Until RefVersDate = ""

        ' The list is rebuilt so the deleted version disappears, and focus moves to Select for the
        ' next choice.
        RefreshList()
        cbtSelect.Select()
    End Sub

#End Region

End Class
