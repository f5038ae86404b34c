Imports System.Data.OleDb

''' <summary>
''' Dialog only collects the choice: on OK, ArchiveCat tells the caller whether to archive, and
''' ReplCat holds the replacement category number when deleting.
''' </summary>
Public Class DelOrArchCat
    Inherits System.Windows.Forms.Form

    Dim SelectedCName As String 'selected category name
    Dim SelectedCat As Integer 'selected category number
    Dim SelCatType As String 'selected category type (income or expense)
    Friend ReplCat As Integer 'replacement category
    Friend ArchiveCat As Boolean 'whether to archive or delete selected category
    Dim CategoryList(0, 0) As String 'holds names and numbers of categories

    Public Sub New(ByVal CName As String, ByVal CatNum As Integer, ByVal CatType As String)
        MyBase.New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

        SelectedCName = CName
        SelectedCat = CatNum
        SelCatType = CatType

    End Sub

    Private Sub ArchOrDelCat_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim CmdCatList As OleDbCommand 'counts all categories
        Dim CmdLoadCats As OleDbCommand 'loads expense or income categories
        Dim rsCatList As OleDbDataReader
        Dim CountVar As Integer 'counter
        Dim NumRecs As Integer 'how many records to load into array

        CountVar = 0

        txbCategory.Text = SelectedCName 'display selected category name
        lblArchive.Text = "- This will allow you to continue to display the history for this category, but you will not be able to post transactions to it, and no allotments will be made to it.  It is recommended that you move any Currently Available balance to another category first, because it will not be accessible when the category is archived."
        lblDelete.Text = "- This will delete all references to this category.  Existing transactions and allotments will be assigned to the category you specify below."

        'load replacement categories
        CmdCatList = New OleDbCommand("SELECT COUNT(*) FROM Categories", PublicVariables.pblConnectionObject)
        PublicVariables.pblConnectionObject.Open()
        NumRecs = CmdCatList.ExecuteScalar
        ' Sized by the count of all categories, so it always has room for the filtered list; VB
        ' bounds are inclusive, so 12 categories give rows 0 to 12.
        ReDim CategoryList(NumRecs, 1)
        If SelCatType = "Expense" Then 'load expense categories
            CmdLoadCats = New OleDbCommand("SELECT CatInc_ID, Name, IsPreferred FROM Categories WHERE Type = 'Expense' AND IsArchived = False ORDER BY List_Position", PublicVariables.pblConnectionObject)
        ElseIf SelCatType = "Income" Then 'load income categories
            CmdLoadCats = New OleDbCommand("SELECT CatInc_ID, Name, IsPreferred FROM Categories WHERE Type = 'Income' AND IsArchived = False ORDER BY List_Position", PublicVariables.pblConnectionObject)
        Else
            PublicVariables.pblConnectionObject.Close()
            MsgBox("Invalid category type")
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Close()
        End If
        ' The reader closes the shared connection opened above when it is closed at the end of
        ' this method.
        rsCatList = CmdLoadCats.ExecuteReader(CommandBehavior.CloseConnection)
        Do While rsCatList.Read
            ' Row index matches the combo item index because both are filled in the same order;
            ' cbtContinue_Click relies on this to map the selection to a category number.
            CategoryList(CountVar, 0) = rsCatList.GetValue(0).ToString
            CategoryList(CountVar, 1) = rsCatList.GetString(1)
            cmbReplCat.Items.Add(rsCatList.GetString(1))
            ' If several categories are preferred, the last one read becomes the default; if none
            ' is, nothing is selected.
            If rsCatList.GetBoolean(2) = True Then
                'set default replacement category to the preferred category
                cmbReplCat.SelectedIndex = CountVar
            End If

            CountVar = CountVar + 1
        Loop
        rsCatList.Close()

    End Sub

    Private Sub cbtCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbtCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub cbtContinue_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbtContinue.Click

        ' When archiving, ReplCat is not set and keeps its previous value.
        If rbtArchive.Checked = True Then 'archiving category
            ArchiveCat = True
        Else
            If cmbReplCat.SelectedIndex = -1 Then 'No replacement category selected
                MsgBox("You must define a replacement category.", MsgBoxStyle.Exclamation, "Invalid operation")
                Exit Sub
            End If 'cmbReplCat.selectedindex = -1
            'rbtDelete is checked
            ArchiveCat = False
            ReplCat = CategoryList(cmbReplCat.SelectedIndex, 0)
            ' The query does not exclude the selected category, so it can be picked as its own
            ' replacement.
            If ReplCat = SelectedCat Then
                MsgBox("Replacement category cannot be the same as the deleted category", MsgBoxStyle.OkOnly, "Invalid operation")
                Exit Sub 'return to form
            End If 'ReplCat=SelectedCat
        End If

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' The replacement list is usable only while Delete is checked; it starts disabled because
    ''' Archive is checked by default.
    ''' </summary>
    Private Sub rbtDelete_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtDelete.CheckedChanged
        If rbtDelete.Checked Then
            cmbReplCat.Enabled = True
        Else
            cmbReplCat.Enabled = False
        End If
    End Sub
End Class
