''' <summary>
''' Lists the categories of one type with their balances and a bold total row, and opens a ledger
''' for a clicked category. The caller sets the type through GetInput before Load, which fetches the
''' table, appends the total and binds the grid. Activated styles the last grid row as the total. A
''' click on any other row passes the category's name, ID and type to a new ledger form.
''' </summary>
Public Class ReconCategories

    Private SelCatType As String
    Private CatTable As DataTable
    Private CatType As String

    ''' <summary>
    ''' Must be called before Load, which reads the type to build the caption and fetch the table.
    ''' </summary>
    Friend Sub GetInput(ByVal CatTp As String)
        SelCatType = CatTp
    End Sub

    Private Sub ReconCategories_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim DR1 As DataRow


        Me.CatType = Me.SelCatType
        Me.Text = Me.CatType & " Categories"
        Me.CatTable = CategoryTable(Me.CatType)
        DR1 = CatTable.NewRow
        DR1!Name = "Total"
        ' The sum is taken before the Total row is added, so the total never counts itself; rows
        ' whose ID is 0 are left out.
        DR1!Bal = CatTable.Compute("Sum(Bal)", "ID<>0")
        CatTable.Rows.Add(DR1)
        ' Only the designer columns show, bound by name to the Name and Bal fields.
        dgvRCats.AutoGenerateColumns = False
        ColName.DataPropertyName = "Name"
        colBalance.DataPropertyName = "Bal"
        dgvRCats.DataSource = CatTable
    End Sub

    Private Sub ReconCategories_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' Activated can fire many times, so the bold font is created only once; it assumes the
        ' Total row is the last grid row.
        If dgvRCats.Rows(dgvRCats.Rows.Count - 1).DefaultCellStyle.Font Is Nothing Then dgvRCats.Rows(dgvRCats.Rows.Count - 1).DefaultCellStyle.Font = New Font(dgvRCats.Font, FontStyle.Bold)                     'Total Line
        dgvRCats.Rows(dgvRCats.Rows.Count - 1).DefaultCellStyle.BackColor = Color.PowderBlue
    End Sub

    Private Sub dgvRCats_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvRCats.CellContentClick
        Dim NCLedger1 As CategoryLedger
        Dim PassedID As Integer
        Dim PassedCatType As String
        Dim PassedCatName As String

        ' The last grid row (the Total) and the header row are excluded. The row index is read
        ' through DefaultView, so it follows the grid's displayed order.
        If e.ColumnIndex >= 0 And e.ColumnIndex <= dgvRCats("colBalance", 0).ColumnIndex And e.RowIndex >= 0 And e.RowIndex < dgvRCats.Rows.Count - 1 Then
            PassedID = CInt(CatTable.DefaultView(e.RowIndex).Item("ID"))
            PassedCatType = Me.CatType
            PassedCatName = CStr(CatTable.DefaultView(e.RowIndex).Item("Name"))
            NCLedger1 = New CategoryLedger
            NCLedger1.GetInput(PassedCatName, PassedID, PassedCatType)
            ' The ledger becomes a child of whatever form is active when clicked.
            NCLedger1.MdiParent = Form.ActiveForm
            NCLedger1.Show()
        End If
    End Sub
End Class
