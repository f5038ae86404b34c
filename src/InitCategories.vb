''' <summary>
''' Lets the user build and reorder a list of income sources or expense categories, kept as rows in
''' a DataTable passed in by the caller, with a running total converted to a monthly figure. The
''' list box is always rebuilt from the table in row order, so a list index equals a table row
''' index. Up, down, change and delete rely on that to touch the matching row. Save and Clear reset
''' the entry fields and pblChanges. The field-leave handlers set pblChanges whenever any entry
''' field holds data.
''' </summary>
Public Class InitCategories
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' The caller's table, edited in place: rows added, removed or reordered here are seen by
    ''' whoever holds the same DataTable reference.
    ''' </summary>
    Friend CatTable As DataTable
    ''' <summary>
    ''' Only "Income" and "Expense" change labels and tooltips; "Income" also allows the biweekly
    ''' cycle picker.
    ''' </summary>
    Private CatType As String
    ''' <summary>
    ''' Total monthly income passed in; the unbudgeted figure is this minus the monthly total of
    ''' this table's allotments.
    ''' </summary>
    Private TotInc As Decimal
    Private tips As New System.Windows.Forms.ToolTip

    ''' <summary>
    ''' Only stores the arguments; the list and totals are filled later in the Load handler, after
    ''' the controls exist.
    ''' </summary>
    Sub New(ByVal Tb As DataTable, ByVal Type As String, ByVal Inc As Decimal)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()


        'Add any initialization after the InitializeComponent() call

        CatTable = Tb
        CatType = Type
        TotInc = Inc
    End Sub

    Private Sub InitCategories_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The periodicity choices come from pblPeriods, so ClearFields can select its entries by
        ' index.
        cmbPeriodicity.Items.AddRange(pblPeriods)
        ClearFields()
        UpdateList()
        Select Case CatType
            Case "Income"
                lblTitle.Text = "Income Sources"
                lblCatName.Text = "Income Name"
                tips.SetToolTip(txbCatName, "The name you will use to refer to this income source")
                tips.SetToolTip(chbPreferred, "Use this indicator to select the income source that you use the most" _
                & vbCr & "The preferred income will be the default when entering allotments.")
                tips.SetToolTip(txbCatDesc, "Long-description for the income source (optional)")
                tips.SetToolTip(txbCatAllot, "Amount of income that you assume you will receive on a regular basis." _
                & vbCr & "The Periodicity field defines how frequently this amount will be received.")
                tips.SetToolTip(cmbPeriodicity, "Frequency of income receipts, or frequency of paychecks.")
                tips.SetToolTip(cmbCycle, "For biweekly income, you must define which week the biweekly cycle starts with.  " _
                & vbCr & "You would expect to receive your paycheck at the end of the second week in the cycle.")
                tips.SetToolTip(txbTotAllot, "Total effective monthly allotments for all income sources")
                cbtChangeCat.Text = "Change Income"
                cbtDeleteCat.Text = "Delete Income"
                ' An income list has no income to compare against, so the total-income and
                ' unbudgeted boxes are hidden. CalculateTot still fills them.
                lblTotInc.Visible = False
                txbTotInc.Visible = False
                lblUnbudgeted.Visible = False
                txbUnbudgeted.Visible = False

            Case "Expense"
                lblTitle.Text = "Expense Categories"
                lblCatName.Text = "Expense Category Name"
                tips.SetToolTip(txbCatName, "The name you will use to refer to this expense category")
                tips.SetToolTip(chbPreferred, "Use this indicator to select the category that you use the most" _
                & vbCr & "The preferred category will be the default when entering transactions.")
                tips.SetToolTip(txbCatDesc, "Long-description for the expense category (optional)")
                tips.SetToolTip(txbCatAllot, "Amount you would like to allocate for spending on a repeated basis." _
                & vbCr & "The Periodicity field defines how frequently this amount should be allocated.")
                tips.SetToolTip(cmbPeriodicity, "How frequently the allotment amount should be allocated")
                tips.SetToolTip(txbTotAllot, "Total effective monthly allotments for all categories")
                ' Shown once here because TotInc does not change while the form is open.
                txbTotInc.Text = Format(TotInc, "c")
                tips.SetToolTip(txbTotInc, "Total income allotments from previous screen")
                tips.SetToolTip(txbUnbudgeted, "Difference between Monthly Income Allotment and Monthly Expense Allotment." _
                   & vbCr & "A positive value means you can still allocate more funds to expense categories." _
                   & vbCr & "A negative (red) value means your expense allotments have exceeded your income allotments.")
        End Select
        tips.SetToolTip(txbCatNotes, "Any additional notes that you would like to capture for future reference (optional)")
        tips.SetToolTip(cbtSave, "Click to add to list")
        tips.SetToolTip(cbtClear, "Click to clear fields")
        ' Delays are in milliseconds: tips appear after 0.4 s and stay for 10 s.
        tips.AutomaticDelay = 400
        tips.AutoPopDelay = 10000

    End Sub

    Private Sub cbtClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtClear.Click
        ClearFields()

    End Sub


    ''' <summary>
    ''' Resets every entry field to its empty state and clears pblChanges, so nothing typed counts
    ''' as unsaved.
    ''' </summary>
    Private Sub ClearFields()

        txbCatName.Text = ""
        txbCatDesc.Text = ""
        txbCatNotes.Text = ""
        chbPreferred.Checked = False
        txbCatAllot.Text = Format(0, "c")
        ' Defaults the periodicity to the entry at index 1 of pblPeriods. The cycle picker is
        ' hidden until the periodicity handler or a change request shows it.
        cmbPeriodicity.SelectedItem = pblPeriods(1)
        cmbCycle.SelectedItem = "Current week"
        lblCycle.Visible = False
        cmbCycle.Visible = False
        txbCatName.Focus()
        pblChanges = False
    End Sub


    ''' <summary>
    ''' Each list line is the name, " **" if preferred, then the currency allotment and periodicity.
    ''' Any change to the rows must be followed by this, or by the matching list edit, to keep
    ''' indexes aligned.
    ''' </summary>
    Private Sub UpdateList()

        Dim row As DataRow
        lsbCategories.Items.Clear()
        For Each row In CatTable.Rows
            Dim MarkPref As String
            If row("Pref") = True Then
                MarkPref = " **"
            Else
                MarkPref = ""
            End If
            lsbCategories.Items.Add(row("Name") & MarkPref & "      (" & Format(CType(row("Allot"), Decimal), "c") & "   " & row("Per") & ")")
        Next
        CalculateTot()

    End Sub

    ''' <summary>
    ''' Converts each allotment to a yearly amount by its periodicity, then divides by 12. An
    ''' unknown periodicity shows a message and adds nothing.
    ''' </summary>
    Private Sub CalculateTot()
        Dim Daily As Decimal, Weekly As Decimal, Biwkly As Decimal, Semimo As Decimal, Mnthly As Decimal, Yearly As Decimal, Tot As Decimal, Weeks As Single, row As DataRow
        If CatTable.Rows.Count > 0 Then
            ' Average weeks in a year, about 52.18, counting leap years.
            Weeks = 365.25 / 7
            For Each row In CatTable.Rows
                Select Case CStr(row("Per"))
                    Case "Daily"
                        Daily = Daily + row("Allot")
                    Case "Weekly"
                        Weekly = Weekly + row("Allot")
                    Case "Biweekly"
                        Biwkly = Biwkly + row("Allot")
                    Case "Semi-monthly"
                        Semimo = Semimo + row("Allot")
                    Case "Monthly"
                        Mnthly = Mnthly + row("Allot")
                    Case "Yearly"
                        Yearly = Yearly + row("Allot")
                    Case Else
                        MsgBox("Invalid periodicity descriptor for " & row("Name"))
                End Select
            Next
            ' Example: a biweekly 1000 gives 1000 × 52.18 / 2 ≈ 26089 a year, or 2174.11 a month.
            ' A weekly 100 adds 434.82, and a monthly 500 adds 500.
            Tot = (Yearly + (12 * Mnthly) + (24 * Semimo) + (Biwkly * Weeks / 2) + (Weekly * Weeks) + (Daily * 365.25)) / 12
            txbTotAllot.Text = Format(Tot, "c")
        Else
            txbTotAllot.Text = Format(0, "c")
        End If
        ' Parses the total back from its currency text, so the unbudgeted figure uses the rounded
        ' amount the user sees.
        txbUnbudgeted.Text = Format(TotInc - CType(txbTotAllot.Text, Decimal), "c")
        ' Red marks allotments above income; zero or more shows green.
        If CType(txbUnbudgeted.Text, Decimal) < 0 Then
            txbUnbudgeted.BackColor = Color.Red
        Else
            txbUnbudgeted.BackColor = Color.LimeGreen
        End If


    End Sub


    ''' <summary>
    ''' Validates the entry, builds a new row from the fields, appends it and refreshes the list.
    ''' Any Exit Sub leaves the table untouched because NewRow is only added at the end.
    ''' </summary>
    Private Sub cbtSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtSave.Click
        'validate entry:
        If txbCatName.Text = "" Then
            MsgBox("You must enter a name", MsgBoxStyle.Critical, "Missing Name")
            txbCatName.Focus()
            Exit Sub
        Else
            Dim row As DataRow
            For Each row In CatTable.Rows
                ' Case-insensitive compare: "Rent" and "rent" count as duplicates.
                If String.Compare(row("Name"), txbCatName.Text, True) = 0 Then
                    MsgBox("Name already exists.  Please choose a new Name.", MsgBoxStyle.Exclamation, "Invalid name")
                    txbCatName.Focus()
                    Exit Sub
                End If
            Next
        End If
        Dim NewRow As DataRow = CatTable.NewRow
        NewRow("Name") = txbCatName.Text
        NewRow("Pref") = chbPreferred.Checked
        Dim MarkPref As String
        ' Clears the preferred flag on every existing row so at most one stays preferred. This
        ' only happens when the allotment will pass the check below, so a rejected save does not
        ' drop the old preference.
        If chbPreferred.Checked And (txbCatAllot.Text = "" Or IsNumeric(txbCatAllot.Text)) Then
            MarkPref = " **"
            Dim LocalRow As DataRow
            For Each LocalRow In CatTable.Rows
                LocalRow("Pref") = False
            Next
        Else
            MarkPref = ""
        End If
        NewRow("Desc") = txbCatDesc.Text
        If txbCatAllot.Text = "" Then
            NewRow("Allot") = 0
        ElseIf IsNumeric(txbCatAllot.Text) Then
            NewRow("Allot") = CType(txbCatAllot.Text, Decimal)
        Else
            MsgBox("Allotment must be a numerical value.", MsgBoxStyle.Critical, "Invalid Allotment")
            Exit Sub
        End If
        NewRow("Per") = cmbPeriodicity.Text
        ' Only income rows using the pblPeriods(2) periodicity take the cycle choice; every other
        ' row starts this week.
        If cmbPeriodicity.Text = pblPeriods(2) And CatType = "Income" Then
            If cmbCycle.SelectedItem = "Current week" Then 'current biweekly cycle starts on this week's Monday
                ' Weekday with Monday first returns 1 for Monday through 7 for Sunday. On a
                ' Wednesday (3) this adds −2, giving this week's Monday.
                NewRow("Start") = Today.AddDays(1 - Weekday(Today, FirstDayOfWeek.Monday))
            Else  'biweekly cycle starts next week
                ' On a Wednesday this adds 5, giving next Monday. On a Sunday (7) it adds 1,
                ' giving the next day.
                NewRow("Start") = Today.AddDays(8 - Weekday(Today, FirstDayOfWeek.Monday))
            End If

        Else ' Start on this week's Monday by default
            NewRow("Start") = Today.AddDays(1 - Weekday(Today, FirstDayOfWeek.Monday))
        End If
        NewRow("Note") = txbCatNotes.Text
        NewRow("Bal") = 0
        CatTable.Rows.Add(NewRow)
        ClearFields()
        UpdateList()

    End Sub

    ''' <summary>
    ''' Swaps the selected entry with the one above, both in the list box and in the table, so the
    ''' two orders stay equal.
    ''' </summary>
    Private Sub cbtUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtUp.Click
        Dim NewRow As DataRow, Node As String, Pos As Integer
        If lsbCategories.SelectedIndex <= -1 Then
            MsgBox("Select a category to move.", MsgBoxStyle.OkOnly, "Invalid Request")
            Exit Sub
        ElseIf lsbCategories.SelectedIndex = 0 Then
            MsgBox("First item cannot be moved up.", MsgBoxStyle.OkOnly, "Invalid Request")
            Exit Sub
        End If
        'move the item up in listbox and in table
        Node = lsbCategories.SelectedItem
        Pos = lsbCategories.SelectedIndex
        lsbCategories.Items.RemoveAt(Pos)
        lsbCategories.Items.Insert(Pos - 1, Node)
        lsbCategories.SelectedIndex = Pos - 1
        ' The row is rebuilt from its named columns into a new row, and that copy is inserted one
        ' place higher after the original is removed.
        Dim DtRw As DataRow = CatTable.Rows(Pos)
        NewRow = CatTable.NewRow
        NewRow("Name") = DtRw("Name")
        NewRow("Pref") = DtRw("Pref")
        NewRow("Desc") = DtRw("Desc")
        NewRow("Allot") = DtRw("Allot")
        NewRow("Per") = DtRw("Per")
        NewRow("Start") = DtRw("Start")
        NewRow("Note") = DtRw("Note")
        NewRow("Bal") = DtRw("Bal")
        CatTable.Rows.RemoveAt(Pos)
        CatTable.Rows.InsertAt(NewRow, Pos - 1)

    End Sub

    ''' <summary>
    ''' Mirror of the up move: the last index is refused because there is no row below to swap with.
    ''' </summary>
    Private Sub cbtDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtDown.Click
        Dim NewRow As DataRow, Node As String, Pos As Integer
        If lsbCategories.SelectedIndex <= -1 Then
            MsgBox("Select a category to move.", MsgBoxStyle.OkOnly, "Invalid Request")
            Exit Sub
        ElseIf lsbCategories.SelectedIndex >= lsbCategories.Items.Count - 1 Then
            MsgBox("Last item cannot be moved down.", MsgBoxStyle.OkOnly, "Invalid Request")
            Exit Sub
        End If
        Node = lsbCategories.SelectedItem
        Pos = lsbCategories.SelectedIndex
        lsbCategories.Items.RemoveAt(Pos)
        lsbCategories.Items.Insert(Pos + 1, Node)
        lsbCategories.SelectedIndex = Pos + 1

        Dim DtRw As DataRow = CatTable.Rows(Pos)
        NewRow = CatTable.NewRow
        NewRow("Name") = DtRw("Name")
        NewRow("Pref") = DtRw("Pref")
        NewRow("Desc") = DtRw("Desc")
        NewRow("Allot") = DtRw("Allot")
        NewRow("Per") = DtRw("Per")
        NewRow("Start") = DtRw("Start")
        NewRow("Note") = DtRw("Note")
        NewRow("Bal") = DtRw("Bal")
        CatTable.Rows.RemoveAt(Pos)
        CatTable.Rows.InsertAt(NewRow, Pos + 1)
    End Sub

    ''' <summary>
    ''' Loads the selected row into the entry fields and removes it from the list and table. Saving
    ''' then adds it back as a new row at the end of the table.
    ''' </summary>
    Private Sub cbtChangecat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtChangeCat.Click
        ' put currently selected category in fields for editing:
        If lsbCategories.SelectedIndex <= -1 Then
            MsgBox("Select a category to change.", MsgBoxStyle.OkOnly, "Invalid Request")
            Exit Sub
        End If
        Dim Pos As Integer, DtRw As DataRow
        Pos = lsbCategories.SelectedIndex
        DtRw = CatTable.Rows(Pos)
        ' A nonzero Bal means amounts were already entered against this row. Its replacement from
        ' Save starts with Bal at 0.
        If DtRw("Bal") <> 0 Then
            MsgBox("If you have already entered allocations for this category in step 8, you will need to enter them again after changing the category.", MsgBoxStyle.Information, "Change Category")
        End If
        txbCatName.Text = DtRw("Name")
        If DtRw("Pref") = True Then
            chbPreferred.Checked = True
        Else
            chbPreferred.Checked = False
        End If
        txbCatDesc.Text = DtRw("Desc")
        txbCatAllot.Text = Format(DtRw("Allot"), "c")
        cmbPeriodicity.SelectedItem = DtRw("Per")
        ' Whole weeks since Start, taken modulo 2, pick the half of the two-week cycle. Start 3
        ' days ago gives 0, so "Current week". Start 10 days ago gives 1, so "Next week".
        If Math.Floor(Today.Subtract(DtRw("Start")).Days / 7) Mod 2 = 0 Then
            cmbCycle.SelectedItem = "Current week"
        Else
            cmbCycle.SelectedItem = "Next week"
        End If
        If cmbPeriodicity.SelectedItem = pblPeriods(2) And CatType = "Income" Then
            lblCycle.Visible = True
            cmbCycle.Visible = True
        Else
            lblCycle.Visible = False
            cmbCycle.Visible = False
        End If
        txbCatNotes.Text = DtRw("Note")
        lsbCategories.Items.RemoveAt(Pos)
        CatTable.Rows.RemoveAt(Pos)
        ' Totals are recomputed straight away, so the removed row no longer counts while it is
        ' being edited.
        CalculateTot()
        cbtSave.Focus()

    End Sub

    Private Sub cbtDeletecat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtDeleteCat.Click
        If lsbCategories.SelectedIndex <= -1 Then
            MsgBox("Select a category to delete.", MsgBoxStyle.OkOnly, "Invalid Request")
            Exit Sub
        End If
        Dim Pos As Integer
        Pos = lsbCategories.SelectedIndex
        lsbCategories.Items.RemoveAt(Pos)
        ' Removes the row at the same index as the list item; this relies on the list order
        ' matching the table order.
        CatTable.Rows.RemoveAt(Pos)
        CalculateTot()
    End Sub

    ''' <summary>
    ''' Reformats a valid entry as currency and treats an empty entry as zero. Non-numeric text
    ''' keeps focus in the box and skips the change check.
    ''' </summary>
    Private Sub txbCatAllot_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txbCatAllot.Leave
        If txbCatAllot.Text = "" Then
            txbCatAllot.Text = Format(0, "c")
        ElseIf IsNumeric(txbCatAllot.Text) Then
            txbCatAllot.Text = Format(CType(txbCatAllot.Text, Decimal), "c")
        Else
            MsgBox("Allotment must be a numerical value.", MsgBoxStyle.Critical, "Invalid Allotment")
            txbCatAllot.Focus()
            Exit Sub
        End If
        CheckForData()

    End Sub
    Private Sub LeavingFields(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txbCatName.Leave, txbCatDesc.Leave, txbCatNotes.Leave
        CheckForData()
    End Sub

    ''' <summary>
    ''' Marks pblChanges when any text field is filled or the allotment is non-numeric or nonzero.
    ''' OrElse stops before the Decimal conversion when the text is not numeric, so that conversion
    ''' never sees invalid text.
    ''' </summary>
    Private Sub CheckForData()
        If txbCatName.Text <> "" Or txbCatDesc.Text <> "" Or txbCatNotes.Text <> "" OrElse Not IsNumeric(txbCatAllot.Text) OrElse CType(txbCatAllot.Text, Decimal) <> 0 Then
            pblChanges = True
        Else
            pblChanges = False

        End If
    End Sub
    ''' <summary>
    ''' Selecting all lets a typed value replace the formatted amount instead of being appended to
    ''' it.
    ''' </summary>
    Private Sub txbCatAllot_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txbCatAllot.GotFocus
        txbCatAllot.SelectAll()
    End Sub
    Private Sub txbCatName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txbCatName.GotFocus
        txbCatName.SelectAll()
    End Sub

    ''' <summary>
    ''' Shows the cycle picker only for income with the pblPeriods(2) periodicity, using the same
    ''' rule as Save and the change handler.
    ''' </summary>
    Private Sub cmbPeriodicity_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPeriodicity.SelectedIndexChanged
        If cmbPeriodicity.SelectedItem = pblPeriods(2) And CatType = "Income" Then
            lblCycle.Visible = True
            cmbCycle.Visible = True
        Else
            lblCycle.Visible = False
            cmbCycle.Visible = False
        End If

    End Sub
End Class
