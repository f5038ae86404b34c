' Lets the user choose which account a debt payment goes to. Choices are credit accounts plus the
' account whose ID is in pblOtherDebtActID. Load fills the combo box and the AccountList array in
' the same row order and preselects the current target. OK writes the chosen Act_ID back to
' PayToActID.
Imports ADODB

Public Class DebtPaymentAccount
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the target account ID passed in and, after OK with a selection, the chosen one for the
    ''' caller to read.
    ''' </summary>
    Friend PayToActID As Integer
    ''' <summary>
    ''' Has one row per combo item: column 0 is Act_ID, 1 is the display name and 2 is the account
    ''' type. A row index equals its combo index.
    ''' </summary>
    Private AccountList(,) As String
    ' ------------------------ PUBLIC SUBS -----------------------------------

    Sub New(ByVal PTActID As Integer)

        MyBase.New()
        InitializeComponent()
        PayToActID = PTActID

    End Sub

    Private Sub DebtPaymentAccount_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim SqlCountCmd As System.Data.OleDb.OleDbCommand                 ' ADO command object.
        Dim SqlQuery As System.Data.OleDb.OleDbCommand                    ' ADO command object.
        Dim CurrentRow As System.Data.OleDb.OleDbDataReader = Nothing
        Dim Lp As Integer = 0
        Dim AccountName As String

        ' Open database connection, preparing data retrieval.
        ' --------------------------------------------------------------------
        pblConnectionObject.Open()
        Try

        SqlCountCmd = New System.Data.OleDb.OleDbCommand("SELECT COUNT(*) FROM Accounts WHERE Type <> 'Checking' AND IsArchived = False", pblConnectionObject)
        ' ReDim takes upper bounds, so a count of 5 gives rows 0 to 5 and columns 0 to 2.
        ReDim AccountList(SqlCountCmd.ExecuteScalar, 2)

        SqlQuery = New System.Data.OleDb.OleDbCommand("SELECT Act_ID, Name, Act_Number, Type FROM Accounts WHERE Act_ID = @OthDebt OR (Type = 'Credit' AND IsArchived = False) ORDER BY Act_ID", pblConnectionObject)
        SqlQuery.Parameters.AddWithValue("@OthDebt", pblOtherDebtActID).OleDbType = OleDb.OleDbType.Integer
        CurrentRow = SqlQuery.ExecuteReader

        ' Populate accounts combo box, and the AccountList array.
        ' --------------------------------------------------------------------
        While CurrentRow.Read

            AccountName = CurrentRow.GetString(1)

            If CurrentRow.GetString(3) = "Credit" Then
                ' Padding the name to 41 characters lines up the CRED tag and account number
                ' across items; a longer name is not cut.
                AccountName = AccountName.PadRight(41) & "    CRED  # " & CurrentRow.GetString(2)
            End If

            cmbTargAccount.Items.Add(AccountName)

            AccountList(Lp, 0) = CurrentRow.GetValue(0).ToString        ' --> Act_ID
            AccountList(Lp, 1) = AccountName                            ' --> Name
            AccountList(Lp, 2) = CurrentRow.GetString(3)                ' --> Account Type

            Lp += 1

        End While

        Finally
        ' Close database connection.
        If CurrentRow IsNot Nothing Then CurrentRow.Close()
        ' Finally closes the reader and the shared connection even if a query throws.
        pblConnectionObject.Close()
        End Try

        ' Set active check to the same as is currently set.
        ' --------------------------------------------------------------------

        For Lp = 0 To AccountList.GetUpperBound(0)
            ' When no row matches, SelectedIndex stays at -1 and nothing is preselected.
            If AccountList(Lp, 0) = PayToActID.ToString Then
                cmbTargAccount.SelectedIndex = Lp
            End If

        Next Lp

    End Sub

    Private Sub cmbOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbOK.Click

        If cmbTargAccount.SelectedIndex >= 0 Then
            ' The stored string ID is converted back to Integer; with no selection the incoming ID
            ' is kept.
            PayToActID = AccountList(cmbTargAccount.SelectedIndex, 0)
        End If
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Private Sub cmbCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCancel.Click

        Me.DialogResult = DialogResult.Cancel
        Me.Close()

    End Sub

End Class
