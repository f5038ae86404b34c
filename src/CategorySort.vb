''' <summary>
''' Dialog that reorders the categories of one type and writes each row's on-screen position back to
''' List_Position.
''' </summary>
Public Class CategorySort
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Category type passed in by the caller; only categories of this type are listed.
    ''' </summary>
    Private SelCatType As String

    Public Sub New(ByVal CatType As String)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        SelCatType = CatType
    End Sub

    Private Sub CategorySort_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim CmdSelect As OleDb.OleDbCommand 'Defines command object
        Dim DRSelect As OleDb.OleDbDataReader   'Defines Reader object
        Dim strCategoryID As String
        Dim strDisplay As String

        lsbCategories.Items.Clear() 'Clear listbox

        CmdSelect = New OleDb.OleDbCommand("SELECT CatInc_ID, Name, IsPreferred FROM Categories WHERE Type = @Type " & _
            "ORDER BY List_Position", pblConnectionObject)

        CmdSelect.Parameters.AddWithValue("@Type", SelCatType)  'Add parameter to command object

        pblConnectionObject.Open()  'Open connection
        ' Closing the reader also closes the shared connection, so Save can open it again.
        DRSelect = CmdSelect.ExecuteReader(CommandBehavior.CloseConnection) 'Populate reader

        Do While DRSelect.Read
            strCategoryID = "(" & DRSelect.GetValue(0) & ")" 'Get Category ID
            If DRSelect.GetBoolean(2) = True Then
                strDisplay = " **"  'Display identifier
            Else
                strDisplay = ""
            End If
            ' Each row is "(ID)" padded to 12 characters, then the name, then " **" if preferred;
            ' Save parses the ID from this text.
            lsbCategories.Items.Add((strCategoryID.PadRight(12) & DRSelect.GetString(1) & strDisplay))  'Add to listbox formatted with padding
        Loop

        DRSelect.Close()        'Close reader

    End Sub

    Private Sub cbtUpCat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtUpCat.Click
        Dim StrSelCat As String
        Dim intSelIndex As Integer

        If lsbCategories.SelectedIndex <= -1 Then   'If no item selected
            MsgBox("Select a category to move.", MsgBoxStyle.OkOnly, "Invalid Request")
            Exit Sub
        End If

        If lsbCategories.SelectedIndex = 0 Then     'If first item selected
            MsgBox("First item cannot be moved up.", MsgBoxStyle.OkOnly, "Invalid Request")
            Exit Sub
        End If

        StrSelCat = lsbCategories.SelectedItem      'Assign item value to variable
        intSelIndex = lsbCategories.SelectedIndex   'Get index of selected item

        'Remove and add item back
        lsbCategories.Items.RemoveAt(intSelIndex)
        ' After RemoveAt the item above keeps its index, so inserting at index - 1 places the
        ' moved item above it.
        lsbCategories.Items.Insert((intSelIndex - 1), StrSelCat)

        'Select newly repositioned item
        lsbCategories.SelectedIndex = (intSelIndex - 1)

    End Sub

    Private Sub cbtDownCat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtDownCat.Click
        Dim StrSelCat As String
        Dim intSelIndex As Integer

        If lsbCategories.SelectedIndex <= -1 Then   'If no item selected
            MsgBox("Select a category to move.", MsgBoxStyle.OkOnly, "Invalid Request")
            Exit Sub
        End If

        If lsbCategories.SelectedIndex >= lsbCategories.Items.Count - 1 Then     'If last item selected
            MsgBox("Last item cannot be moved down.", MsgBoxStyle.OkOnly, "Invalid Request")
            Exit Sub
        End If

        StrSelCat = lsbCategories.SelectedItem      'Assign item value to variable
        intSelIndex = lsbCategories.SelectedIndex   'Get index of selected item

        'Remove and add item back
        lsbCategories.Items.RemoveAt(intSelIndex)
        ' The guard above keeps index + 1 within the shortened list, so Insert cannot go out of
        ' range.
        lsbCategories.Items.Insert((intSelIndex + 1), StrSelCat)

        'Select newly repositioned item
        lsbCategories.SelectedIndex = (intSelIndex + 1)

    End Sub

    Private Sub cbtSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtSave.Click
        Dim CmdUpdate As OleDb.OleDbCommand 'Defines command object
        Dim intCount As Integer

        pblConnectionObject.Open()  'Open connection

        'Update database
        For intCount = 1 To lsbCategories.Items.Count
            ' Positions are 1-based and follow the list top to bottom, e.g. the third row gets 3.
            CmdUpdate = New OleDb.OleDbCommand("UPDATE Categories SET List_Position = @ListPos " & _
                 "WHERE CatInc_ID = @CatIncID", pblConnectionObject)
            CmdUpdate.Parameters.AddWithValue("@ListPos", intCount)
            Dim strCategory As String = lsbCategories.Items(intCount - 1)
            ' Reads the ID back out of the display text, e.g. "(17)        Food" gives
            ' Substring(1, 2) = "17", so this depends on the format built in Load.
            CmdUpdate.Parameters.AddWithValue("@CatIncID", strCategory.Substring(1, strCategory.IndexOf(")") - 1))
            CmdUpdate.ExecuteNonQuery()
        Next

        pblConnectionObject.Close() 'Close connection

        Me.DialogResult = DialogResult.OK   'Set result as OK
        Me.Close()      'Close form

    End Sub

    Private Sub cbtCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtCancel.Click

        Me.DialogResult = DialogResult.Cancel   'Set result as canceled
        Me.Close()      'Close form

    End Sub
End Class
