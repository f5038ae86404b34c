' A dialog that collects a transaction file and a target account, then hands them to
' UploadTransTemplate for the import itself. GetInput must run before the form loads, because Load
' reads FileType and SelectedAct to set the wording and the starting account. Load fills
' AccountList and the combobox in the same row order, so the upload handler can use the combobox
' index as the row of AccountList.
Imports System.IO
Imports ADODB

Public Class UploadOFX_QIF

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()


        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Filled in Load with one row per combobox item. Column 0 is compared with SelectedAct, column
    ''' 1 is the displayed name, column 3 equal to "True" marks the default, and columns 0 to 2 are
    ''' passed on to the import.
    ''' </summary>
    Dim AccountList(,) As String
    Dim SelectedAct As Integer
    Dim FileType As String

    ''' <summary>
    ''' Any FType other than "QIF" takes the OFX/QFX path in both Load and the file picker.
    ''' </summary>
    Friend Sub GetInput(ByVal Act As Integer, ByVal FType As String)
        SelectedAct = Act
        FileType = FType
    End Sub

    Private Sub UploadOFX_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim i, DefAccount, MatchAccount As Integer

        Select Case FileType
            Case "QIF"
                Me.Text = "Import .QIF Transactions"
                Me.lblInstructions.Text = "QIF is the original file format used by Quicken prior to 2004.  If you download transactions from your bank in QIF format, you can import them into 3D Budget with this converter." & ControlChars.Lf & ControlChars.Lf & _
                                          "** First save the QIF formatted file on your hard-drive, then click the Open button below to identify the file location." & ControlChars.Lf & _
                                          "** Select the account the transactions are related to, and click Import."
            Case Else
                Me.Text = "Import .OFX and .QFX transactions"
                Me.lblInstructions.Text = "OFX is the standard financial data format used by Microsoft Money, and QFX is the format used by Quicken after 2004.  If you download transactions from your bank in OFX or QFX format, you can import them into 3D Budget with this converter." & ControlChars.Lf & ControlChars.Lf & _
                                          "** First save the OFX/QFX formatted file on your hard-drive, then click the Open button below to identify the file location." & ControlChars.Lf & _
                                          "** Select the account the transactions are related to, and click Import."
        End Select

        ' Selection order: a row whose id matches SelectedAct wins, otherwise the last row flagged
        ' "True", otherwise row 0. Example: ids 5, 7 and 9 with row 1 flagged; SelectedAct 9 gives
        ' index 2, SelectedAct 3 gives index 1.
        DefAccount = 0
        MatchAccount = -1

        'put the list of accounts in this combobox & select default
        'create an array to hold account information
        AccountList = PublicRoutines.AccountArray(True)

        For i = 0 To AccountList.GetUpperBound(0)
            cmbAccounts.Items.Add(AccountList(i, 1))
            If AccountList(i, 3) = "True" Then DefAccount = i
            If AccountList(i, 0) = SelectedAct Then MatchAccount = i
        Next

        If MatchAccount > -1 Then
            DefAccount = MatchAccount
        End If

        cmbAccounts.SelectedIndex = DefAccount

    End Sub

    ''' <summary>
    ''' The text box changes only when the user confirms the dialog, so cancelling keeps the earlier
    ''' path.
    ''' </summary>
    Private Sub cbtFilePath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtFilePath.Click

        Dim Result As DialogResult

        Select Case FileType
            Case "QIF"
                ' Presetting FileName with the Documents folder path makes the dialog open there.
                OpenFileDialogQIF.FileName = System.Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments).ToString 'set default directory to MyDocuments
                Result = OpenFileDialogQIF.ShowDialog()
                If Result = DialogResult.OK Then
                    txbFilePath.Text = OpenFileDialogQIF.FileName
                End If
            Case Else
                OpenFileDialogOFX.FileName = System.Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments).ToString 'set default directory to MyDocuments
                Result = OpenFileDialogOFX.ShowDialog()
                If Result = DialogResult.OK Then
                    txbFilePath.Text = OpenFileDialogOFX.FileName
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Both checks run before any import, so UploadTransTemplate only receives a path that existed
    ''' at click time.
    ''' </summary>
    Private Sub cbtUpload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtUpload.Click
        If txbFilePath.Text = "" Then
            MsgBox("You must enter a location for the transaction file", MsgBoxStyle.Exclamation, "Missing information")
            Exit Sub
        End If

        If Not System.IO.File.Exists(txbFilePath.Text) Then
            MsgBox("The transaction file you entered does not exist", MsgBoxStyle.Exclamation, "Invalid information")
            Exit Sub
        End If

        Dim UploadTransTempl As New UploadTransTemplate

        ' The combobox index selects the AccountList row, because both were filled in the same
        ' order in Load.
        UploadTransTempl.GetInput(txbFilePath.Text, FileType, _
                                   AccountList(cmbAccounts.SelectedIndex, 0), _
                                   AccountList(cmbAccounts.SelectedIndex, 1), _
                                   AccountList(cmbAccounts.SelectedIndex, 2), _
                                   False)

        UploadTransTempl.ShowDialog()

        ' The result is read before Dispose. The form closes only after a successful import;
        ' otherwise it stays open so the user can try again.
        If UploadTransTempl.DialogResult = DialogResult.OK Then Me.Close()

        UploadTransTempl.Dispose()

    End Sub

    ''' <summary>
    ''' Closes without importing anything.
    ''' </summary>
    Private Sub cbtCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtCancel.Click
        Me.Close()
    End Sub


End Class
