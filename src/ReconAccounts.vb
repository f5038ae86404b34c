Public Class ReconAccounts
    ''' <summary>
    ''' Must be set through GetInput before the form loads, since the title, the query filter and
    ''' the ledger all use it.
    ''' </summary>
    Private ActType As String
    Private ActTable As DataTable

    'Method to get the input from the calling form
    Friend Sub GetInput(ByVal AType As String)
        'Set the type of accounts to be shown by the form
        ActType = AType
    End Sub

    Private Sub ReconAccounts_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Declare variables
        Dim ActView As DataRowView
        'Set the form title according to the type of accounts to be shown by the form
        Me.Text = ActType & " Accounts"
        'Show the credit explanation label if ActType is Credit
        If ActType = "Credit" Then
            lblCredExpl.Visible = True
        Else
            lblCredExpl.Visible = False
        End If
        'Setting datatable for the gridview
        ActTable = New DataTable("ActTB")
        ' Ids are held as Single and narrowed to Integer on click; the total row leaves this
        ' DBNull.
        ActTable.Columns.Add("ID", Type.GetType("System.Single"))
        ActTable.Columns.Add("Name")
        ActTable.Columns.Add("Bal", Type.GetType("System.Decimal"))
        'Open the database connection
        pblConnectionObject.Open()
        'Retrieve all of the accounts of type ActType in list order
        Dim ActCMD As New OleDb.OleDbCommand("SELECT Act_ID, Name FROM " & _
                    "Accounts WHERE (Type = @Type OR (@Type = 'Credit' AND" & _
                    " Act_ID = @DebtID)) ORDER BY List_Position", pblConnectionObject)
        ' OLE DB binds parameters in the order they are added, not by name, so @Type must stay
        ' before @DebtID.
        ActCMD.Parameters.AddWithValue("@Type", ActType)
        'Special case for Balance Sheet drill down
        ActCMD.Parameters.AddWithValue("@DebtID", pblOtherDebtActID).OleDbType = OleDb.OleDbType.Integer
        Dim ActReader As OleDb.OleDbDataReader = ActCMD.ExecuteReader
        While ActReader.Read
            Dim ActRow As DataRow = ActTable.NewRow
            ActRow.Item("ID") = ActReader.GetValue(0)
            ActRow.Item("Name") = ActReader.GetString(1)
            ActTable.Rows.Add(ActRow)
        End While
        'Close the data reader so we can do our internal database calculations
        ActReader.Close()
        'Load the balance information into the datatable
        For Each ActView In ActTable.DefaultView
            ActView.Item("Bal") = AccountBal(ActView.Item("ID"))
        Next
        'Close the database connection
        pblConnectionObject.Close()
        ' Added only after the balance loop so AccountBal is never called for it.
        Dim TotRow As DataRow = ActTable.NewRow
        TotRow.Item("Name") = "Total"
        ' With no accounts Compute returns DBNull, and the total cell then shows empty.
        TotRow.Item("Bal") = ActTable.Compute("Sum(Bal)", "ID<>0")
        ActTable.Rows.Add(TotRow)

        'Assign the Data Source for the gridview and specify column names
        dgvRActs.AutoGenerateColumns = False
        ' AutoGenerateColumns is turned off before binding so the ID column is never shown.
        ColName.DataPropertyName = "Name"
        colBalance.DataPropertyName = "Bal"
        dgvRActs.DataSource = ActTable
    End Sub

    ''' <summary>
    ''' Load always adds the total row, so the last grid row exists here.
    ''' </summary>
    Private Sub ReconAccounts_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        'Changes font styling after form is activated and Back Color for last row (Totals)
        If dgvRActs.Rows(dgvRActs.Rows.Count - 1).DefaultCellStyle.Font Is Nothing Then dgvRActs.Rows(dgvRActs.Rows.Count - 1).DefaultCellStyle.Font = New Font(dgvRActs.Font, FontStyle.Bold)
        dgvRActs.Rows(dgvRActs.Rows.Count - 1).DefaultCellStyle.BackColor = Color.PowderBlue
    End Sub

    ''' <summary>
    ''' The last row is the total and has no account id, so clicks on it are ignored.
    ''' </summary>
    Private Sub dgvRActs_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvRActs.CellContentClick
        Dim ActID As Integer
        Dim ActName As String
        Dim ActLedger As AccountLedger

        'Opens AccountLedger Form unless it is the last (Total) row
        If ActTable.Rows.Count > 0 AndAlso (e.ColumnIndex >= 0 And e.ColumnIndex <= dgvRActs.Item("colBalance", 0).ColumnIndex And e.RowIndex >= 0 And e.RowIndex < (dgvRActs.Rows.Count - 1)) Then

            'Assign the values for ActID and ActName for the currently selected cell
            ActID = ActTable.DefaultView.Item(e.RowIndex).Item("ID")
            'Hack ActName by setting it equal to a bunch of blank space in a string and appending the account name from the gridview
            ActName = "            " & ActTable.DefaultView.Item(e.RowIndex).Item("Name")

            'Opens the Account Ledger passing the account type, account id, and account name
            ActLedger = New AccountLedger(ActType, ActID, ActName)
            ' The ledger goes under whatever form is active when the click happens.
            ActLedger.MdiParent = Form.ActiveForm
            ActLedger.Show()

        End If
    End Sub

End Class
