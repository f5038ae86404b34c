' Lets the user pick an account and a tab-delimited text file, then hands both to an
' UploadTransTemplate dialog that does the import. The constructor stores the account id to
' preselect. Load fills the account combo from AccountArray and picks the starting entry. The Open
' button fills the path box, and Upload checks the path and passes the chosen row of AccountList
' along. AccountList is shared state whose row order matches the combo items, so the combo's
' SelectedIndex indexes it directly.
Imports TelleVia.PublicRoutines
Public Class UploadTXT

    Dim SelectedAct As Integer
    ''' <summary>
    ''' Rows follow the combo item order; column 0 holds the account id, column 1 the name shown in
    ''' the combo, and column 3 the text "True" for the flagged default account.
    ''' </summary>
    Dim AccountList(,) As String

    ''' <summary>
    ''' Act is compared with column 0 of AccountList on load; a value that matches no row leaves the
    ''' flagged default selected.
    ''' </summary>
    Public Sub New(ByVal Act As Integer)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        SelectedAct = Act
    End Sub

    Private Sub UploadTXT_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblInstructions.Text = "This tool allows you to import transactions from a tab-delimited text(.txt) file.  For example, if you download transactions from one of your online bank accounts in .txt, .xls, or .csv format, you can reformat them and then import them into 3D Budget.  Note the following rules:" + ControlChars.Lf + ControlChars.Lf + _
                               "** The transactions must all be from a single account." + ControlChars.Lf + _
                               "** The transactions must be saved in a text(.txt) file in the following column structure with columns notated by the tab key.  This formatting can be done easily in a spreadsheet program like Excel." + ControlChars.Lf + _
                               "** Withdrawals(expenses) should have negative amounts and deposits(incomes) should have positive amounts." + ControlChars.Lf + _
                               "** After you have saved and closed the formatted file on your hard-drive, click the Open button below to identify the file location."

        Dim DefaultAccount As Integer = 0 ' keeps track of the account to be shown as selected by default.
        Dim SelectedAccount As Integer = -1 ' keeps track of a preselected account, if passed to this form.
        AccountList = AccountArray(True) 'Populates an Array with all active accounts from the main table.
        For AO As Integer = 0 To AccountList.GetUpperBound(0)
            cmbAccounts.Items.Add(AccountList(AO, 1))
            ' If several rows are flagged "True", the last one in the loop wins.
            If AccountList(AO, 3) = "True" Then
                DefaultAccount = AO
            End If
            If CDbl(AccountList(AO, 0)) = SelectedAct Then
                SelectedAccount = AO
            End If
        Next
        ' A matched preselected account outranks the flagged default, e.g. a flag on row 2 and Act
        ' matching row 4 gives index 4.
        If SelectedAccount > -1 Then
            DefaultAccount = SelectedAccount
        End If
        cmbAccounts.SelectedIndex = DefaultAccount
    End Sub

    Private Sub cbtFilePath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtFilePath.Click
        ' Seeds the dialog with the user's documents folder path; if the dialog is cancelled, the
        ' path box keeps its old text.
        OpenFileDialog1.FileName = Environment.GetFolderPath(Environment.SpecialFolder.Personal).ToString
        Dim OpenFileDialog As DialogResult = OpenFileDialog1.ShowDialog()
        If OpenFileDialog = System.Windows.Forms.DialogResult.OK Then
            txbFilePath.Text = OpenFileDialog1.FileName()
        End If
    End Sub

    Private Sub cbtUpload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtUpload.Click
        ' An empty path is rejected before the existence check, and either failure leaves this
        ' form open for correction.
        If txbFilePath.Text = "" Then
            MsgBox("You must enter a location for the transaction file", MsgBoxStyle.Exclamation, "Missing information")
            Exit Sub
        ElseIf System.IO.File.Exists(txbFilePath.Text) = False Then
            MsgBox("The transaction file you entered does not exist", MsgBoxStyle.Exclamation, "Invalid information")
            Exit Sub
        End If
        Dim GetInput As New UploadTransTemplate
        ' Column 0 is converted with CInt for the account id, columns 1 and 2 go as text, and the
        ' checkbox state is passed as the last argument.
        GetInput.GetInput(txbFilePath.Text, "TXT", CInt(AccountList(cmbAccounts.SelectedIndex, 0)), AccountList(cmbAccounts.SelectedIndex, 1), AccountList(cmbAccounts.SelectedIndex, 2), chbLabelRow.Checked)
        GetInput.ShowDialog()
        ' Only an OK result closes this form; any other result keeps it open so another file or
        ' account can be tried.
        If GetInput.DialogResult = System.Windows.Forms.DialogResult.OK Then
            Me.Close()
        End If
        ' Runs whatever the result, once the modal dialog has returned.
        GetInput.Dispose()
    End Sub

    Private Sub cbtCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtCancel.Click
        Me.Close()
    End Sub

End Class
