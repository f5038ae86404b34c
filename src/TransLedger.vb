' Shows a searchable ledger of transactions or allotments in a grid, using search criteria that
' another screen leaves in public variables. On load the form restores its saved window size and
' position, copies those criteria into fields, shows them as a summary line, and calls
' RefreshLedger. RefreshLedger fills a DataTable from the shared OleDb connection, then adds
' account and category names with one extra query per row, and binds a sorted view to the grid.
' The toolbar and double-click handlers read transaction IDs from the bound grid. CopyLedger
' writes the same sorted view to the clipboard as tab-separated text.
Imports System.Data
Imports System.Data.OleDb
Imports System.Windows.Forms

Public Class TransLedger

   Private TransTable As DataTable
   Private SortedView As DataView
   ''' <summary>
   ''' Search criteria copied from the public pbl values in TransLedger_Load. A zero number, an
   ''' empty string or a default Date means that criterion is not used, both in the criteria summary
   ''' and in the queries.
   ''' </summary>
   Dim TransFrom, TransTo As Integer
   Dim DateFrom, DateTo As Date
   Dim Desc As String
   Dim AmtFrom, AmtTo As Decimal
   Dim Trck As String
   Dim TransAcct As Integer
   Dim TransAcctNm, TransType As String
   ''' <summary>
   ''' Allot picks the allotment query over the transaction query. NeedResizeHandler is False only
   ''' while Load applies the saved size, so the grid resize handler does nothing during that step.
   ''' </summary>
   Dim Allot, NeedResizeHandler As Boolean

   Private Sub TransLedger_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
      'Called when the form is loaded

      Dim Title, Amt, Dte, Desc1, Trans, Trk, TType As String

      ' Restores the saved window state, position and size, stored under the key "TL" for this
      ' program version; an empty value leaves the designer default.
      Me.BringToFront()

      ' restore saved window settings
      Dim reply As String() = PublicRoutines.GetWinSettings("TL", pblVersionName)

      Dim WinState As String = reply(0)
      Dim WinLeft As String = reply(1)
      Dim WinTop As String = reply(2)
      Dim WinWide As String = reply(3)
      Dim WinTall As String = reply(4)

      If Not WinLeft = "" And Not WinTop = "" Then
         ' A saved position is used only if it falls inside the width and height of the currently
         ' active form, so a window saved off-screen opens at its default place. Width and height
         ' are applied only together with a valid position.
         If CInt(WinLeft) < Windows.Forms.Form.ActiveForm.Width And CInt(WinTop) < Windows.Forms.Form.ActiveForm.Height Then
            Me.Location = New Point(CInt(WinLeft), CInt(WinTop))

            If Not Me.Width = CInt(WinWide) Or Not Me.Height = CInt(WinTall) Then
               ' The resize handler is attached just before the size changes and detaches itself
               ' the first time it runs. Because NeedResizeHandler is False at that moment, a grid
               ' resize caused by this step does not try to select a row before any data exists.
               AddHandler dgvLedger.Resize, AddressOf dgvLedger_Resize
               NeedResizeHandler = False
               Me.Width = CInt(WinWide)
               Me.Height = CInt(WinTall)
               NeedResizeHandler = True
            End If
         End If
      End If

      If Not WinState = "" Then

         ' Only "Normal" and "Maximized" are acted on, so a form closed while minimized reopens in
         ' its default state.
         Select Case WinState

            Case "Normal"
               Me.WindowState = FormWindowState.Normal

            Case "Maximized"
               Me.WindowState = FormWindowState.Maximized

         End Select

      End If

      TransFrom = pblTransFrom
      TransTo = pblTransTo
      DateFrom = pblDateFrom
      DateTo = pblDateTo
      Desc = pblDesc
      AmtFrom = pblAmtFrom
      AmtTo = pblAmtTo
      Trck = pblTrck
      TransAcct = pblTransAcct
      TransAcctNm = pblTransAcctNm
      TransType = pblTransType
      Allot = pblAllot

      'display criteria
      If Not TransType = "" Then

         TType = "Type: " & TransType & "; "

      Else

         TType = ""

      End If

      ' A single number becomes an exact match and two numbers become a range. For example,
      ' TransFrom 100 with TransTo 0 gives "Trans#: 100; ", and 100 with 120 gives "Trans#: 100 to
      ' 120; ". The date and amount blocks below follow the same rule.
      If Not TransFrom = 0 Or Not TransTo = 0 Then

         If Not TransTo = 0 Then

            Trans = "Trans#: " & TransFrom & " to " & TransTo & "; "

         Else

            Trans = "Trans#: " & TransFrom & "; "

         End If

      Else

         Trans = ""

      End If

      ' #12:00:00 AM# is the default Date value, so this test means "no date was entered".
      If Not DateFrom = #12:00:00 AM# Or Not DateTo = #12:00:00 AM# Then

         If Not DateTo = #12:00:00 AM# Then

            Dte = "Date: " & Format(DateFrom, "M/d/yyyy") & " to " & Format(DateTo, "M/d/yyyy") & "; "

         Else

            Dte = "Date: " & Format(DateFrom, "M/d/yyyy") & "; "

         End If

      Else

         Dte = ""

      End If

      If Not Desc = "" Then

         Desc1 = "Description: " & Desc & "; "

      Else

         Desc1 = ""

      End If

      If Not AmtFrom = 0 Or Not AmtTo = 0 Then

         If Not AmtTo = 0 Then

            Amt = "Amount: " & Format(AmtFrom, "c") & " to " & Format(AmtTo, "c") & "; "

         Else

            Amt = "Amount: " & Format(AmtFrom, "c") & "; "

         End If

      Else

         Amt = ""

      End If

      If Not TransAcct = 0 Then

         ' Only the account name before the first run of three spaces is shown. For example,
         ' "Checking   1234" shows as "Account: Checking; ".
         If TransAcctNm.Contains("   ") Then

            Dim StopPos As Integer = TransAcctNm.IndexOf("   ")
            Title = "Account: " & TransAcctNm.Substring(0, StopPos) & "; "

         Else

            Title = "Account: " & TransAcctNm & "; "

         End If

      Else

         Title = ""

      End If

      If Not Trck = "" Then

         Trk = "Tracking: " & Trck & "; "

      Else

         Trk = ""

      End If

      ' The label is changed only when at least one criterion was set; otherwise it keeps its
      ' designer text.
      If Not TType & Trans & Dte & Desc1 & Amt & Title & Trk = "" Then

         lblCriteria.Text = "Search criteria - " & TType & Trans & Dte & Desc1 & Amt & Title & Trk

      End If

      RefreshLedger()

   End Sub

   ''' <summary>
   ''' Selects the last row of the sorted view after the first grid resize that happens while
   ''' NeedResizeHandler is True, then detaches itself so later resizes keep the user's selection.
   ''' </summary>
   Private Sub dgvLedger_Resize(ByVal sender As Object, ByVal e As System.EventArgs)
      'reselect the last record after resize of data grid

      If NeedResizeHandler = True AndAlso TransTable.Rows.Count > 0 Then
         dgvLedger.CurrentCell = dgvLedger("TrDate", SortedView.Count - 1)
      End If

      RemoveHandler dgvLedger.Resize, AddressOf dgvLedger_Resize

   End Sub

   ''' <summary>
   ''' Rebuilds TransTable on every call, so an earlier refresh's rows and any edits made elsewhere
   ''' are re-read from the database. The shared connection is opened here and closed once both
   ''' query branches have finished.
   ''' </summary>
   Public Sub RefreshLedger()
      'Called to populate and refresh ledger grid

      Dim j As Integer
      Dim S1, S2 As String

      Dim Manual As Boolean = True

      Me.Cursor = Cursors.WaitCursor

      'create table for transactions
      TransTable = New DataTable("TransTB")

      ' ID columns are typed Single, and text columns with no type default to String. TID can
      ' later be set to DBNull in the allotment branch, so code that reads TrID checks for DBNull
      ' first.
      TransTable.Columns.Add("TID", Type.GetType("System.Single"))
      TransTable.Columns.Add("TDate", Type.GetType("System.DateTime"))
      TransTable.Columns.Add("TDesc")
      TransTable.Columns.Add("TAmt", Type.GetType("System.Decimal"))
      TransTable.Columns.Add("TActID", Type.GetType("System.Single"))
      TransTable.Columns.Add("TAct")
      TransTable.Columns.Add("TTrck")
      TransTable.Columns.Add("TVer")
      TransTable.Columns.Add("TCatID", Type.GetType("System.Single"))
      TransTable.Columns.Add("TCat")
      TransTable.Columns.Add("TType")
      TransTable.Columns.Add("TDel")

      'open connection to database
      pblConnectionObject.Open()

      If Allot = False Then
         'get all transactions based on selection criteria
         lblTitle.Text = "Transaction List"

         ' Each criterion is written as three alternatives: a range when both bounds are set, an
         ' exact match when only the lower bound is set, or always true when both are zero or
         ' empty. ABS makes the amount test ignore sign, so a range of 10 to 50 matches both 25.00
         ' and -25.00. Desc and Trck go into LIKE unchanged, so any wildcards must already be in
         ' them.
         S1 = "SELECT Transactions.Trans_ID, Type, TrDate, Description, IsDeleted, Act_ID, Amount, " & _
            "CheckNum, IsVerified FROM Transactions INNER JOIN Trans_Account ON Transactions.Trans_ID = " & _
            "Trans_Account.Trans_ID WHERE (Type = @Type OR @Type = '') AND ((Transactions.Trans_ID >= @TIDFrom AND " & _
            "Transactions.Trans_ID <= @TIDTo) OR (Transactions.Trans_ID = @TIDFrom AND @TIDTo = 0) OR " & _
            "(@TIDFrom = 0 AND @TIDTo = 0)) AND ((TrDate >= @TDateFrom AND TrDate <= @TDateTo) OR " & _
            "(TrDate = @TDateFrom AND @TDateTo = 0) OR (@TDateFrom = 0 AND @TDateTo = 0)) AND (Description " & _
            "LIKE @TDesc OR @TDesc = '') AND ((ABS(Amount) >= @TAmtFrom AND ABS(Amount) <= @TAmtTo) OR " & _
            "(ABS(Amount) = @TAmtFrom AND @TAmtTo = 0) OR (@TAmtFrom = 0 AND @TAmtTo = 0)) AND " & _
            "(CheckNum LIKE @TTrck OR @TTrck = '') AND (Act_ID = @TActID OR @TActID = 0) AND " & _
            "(Cat_Trans_ID = 1 OR Cat_Trans_ID = 5)"

         Dim cmdLedger As New OleDbCommand(S1, pblConnectionObject)

         'define parameters for command
         cmdLedger.Parameters.AddWithValue("@Type", TransType)
         ' OleDb binds parameters by position, so they are added in the order their names first
         ' appear in the query. Keep both in step when editing either.
         cmdLedger.Parameters.AddWithValue("@TIDFrom", TransFrom).OleDbType = OleDbType.Integer
         cmdLedger.Parameters.AddWithValue("@TIDTo", TransTo).OleDbType = OleDbType.Integer
         cmdLedger.Parameters.AddWithValue("@TDateFrom", DateFrom).OleDbType = OleDbType.Date
         cmdLedger.Parameters.AddWithValue("@TDateto", DateTo).OleDbType = OleDbType.Date
         cmdLedger.Parameters.AddWithValue("@TDesc", Desc)
         cmdLedger.Parameters.AddWithValue("@TAmtFrom", AmtFrom).OleDbType = OleDbType.Currency
         cmdLedger.Parameters.AddWithValue("@TAmtTo", AmtTo).OleDbType = OleDbType.Currency
         cmdLedger.Parameters.AddWithValue("@TTrck", Trck)
         cmdLedger.Parameters.AddWithValue("@TActID", TransAcct).OleDbType = OleDbType.Integer

         'define reader
         Dim readerLedger As OleDbDataReader = cmdLedger.ExecuteReader()

         Dim NewRow As DataRow

         'read all matching transactions
         While readerLedger.Read()
            NewRow = TransTable.NewRow

            ' Reader indexes follow the SELECT list: 0 Trans_ID, 1 Type, 2 TrDate, 3 Description,
            ' 4 IsDeleted, 5 Act_ID, 6 Amount, 7 CheckNum, 8 IsVerified.
            NewRow("TID") = readerLedger.GetValue(0)
            NewRow("TDate") = readerLedger.GetDateTime(2)

            If Not readerLedger.GetBoolean(4) Then
               NewRow("TDesc") = readerLedger.GetString(3)
               NewRow("TDel") = ""
            Else
               ' Deleted transactions stay in the list, marked in the description and with "D" in
               ' the TDel column.
               NewRow("TDesc") = "DELETED!!   [" & readerLedger.GetString(3) & "]"
               NewRow("TDel") = "D"
            End If

            NewRow("TAmt") = readerLedger.GetValue(6)
            NewRow("TActID") = readerLedger.GetValue(5)
            NewRow("TTrck") = readerLedger.GetString(7)

            If readerLedger.GetBoolean(8) Then
               NewRow("TVer") = "V"
            Else
               NewRow("TVer") = ""
            End If

            NewRow("TType") = readerLedger.GetString(1)

            'add row to table
            TransTable.Rows.Add(NewRow)

         End While

         readerLedger.Close()

         'get additional data for transactions

         'prep command to get account name
         Dim cmdAct2 As New OleDbCommand("SELECT Name FROM Accounts WHERE Act_ID = @ActID", pblConnectionObject)

         'get number of categories for transaction
         Dim cmdTCat1 As New OleDbCommand("SELECT COUNT(*) FROM Trans_Category WHERE Trans_ID = @TransID", pblConnectionObject)

         'get category name
         Dim cmdTCat2 As New OleDbCommand("SELECT Trans_Category.CatInc_ID, Name FROM Trans_Category INNER JOIN " & _
                                          "Categories ON Trans_Category.CatInc_ID = Categories.CatInc_ID WHERE " & _
                                          "Trans_ID = @TID", pblConnectionObject)

         'loop through table and get Category
         For j = 0 To TransTable.Rows.Count - 1

            'get account name
            cmdAct2.Parameters.AddWithValue("@ActID", TransTable.Rows(j)("TActID")).OleDbType = OleDbType.Integer
            ' The second pass runs one account lookup and one category count per row, plus a name
            ' lookup when there is exactly one category. The first reader is closed before these
            ' commands run on the same connection.
            TransTable.Rows(j)("TAct") = cmdAct2.ExecuteScalar()

            'get category number
            cmdTCat1.Parameters.AddWithValue("@TransID", TransTable.Rows(j)("TID")).OleDbType = OleDbType.Integer

            ' The category count chooses the category text. A count of 1 copies that category's ID
            ' and name, 0 leaves the name empty, and more than 1 shows "Multi-Category" with
            ' TCatID left empty.
            Dim CatQuant As Single = cmdTCat1.ExecuteScalar()

            'get category name
            If CatQuant = 1 Then
               cmdTCat2.Parameters.AddWithValue("@TID", TransTable.Rows(j)("TID")).OleDbType = OleDbType.Integer

               'get name and category ID
               readerLedger = cmdTCat2.ExecuteReader()

               While readerLedger.Read()
                  TransTable.Rows(j)("TCatID") = readerLedger.GetValue(0)
                  TransTable.Rows(j)("TCat") = readerLedger.GetString(1)
               End While

               readerLedger.Close()

            ElseIf CatQuant < 1 Then

               TransTable.Rows(j)("TCat") = ""

            ElseIf CatQuant > 1 Then

               TransTable.Rows(j)("TCat") = "Multi-Category"

            End If

            ' Parameters are cleared on every pass because each one is added again for the next
            ' row; without this the commands would pile up extra parameters.
            cmdTCat1.Parameters.Clear()
            cmdLedger.Parameters.Clear()
            cmdAct2.Parameters.Clear()
            cmdTCat2.Parameters.Clear()

         Next

      ElseIf Allot = True Then
         'get allotments based on selection criteria
         lblTitle.Text = "Allotment List"

         ' The LEFT OUTER JOIN keeps allotments that have no matching transaction, and their Type,
         ' Description and IsDeleted come back as DBNull. The type filter maps "Auto" to Trans_ID
         ' 10 or 5, "Manual" to 1, and "Manual with Income" to linked transactions of type Income.
         ' An empty type matches all rows.
         S2 = "SELECT Allotments.Trans_ID, Type, AlDate, Description, IsDeleted, CatInc_ID, Allotments.Amount " & _
            "FROM Allotments LEFT OUTER JOIN Transactions ON Allotments.Trans_ID = Transactions.Trans_ID WHERE (" & _
            "(@Type = 'Auto' AND (Allotments.Trans_ID = 10 OR Allotments.Trans_ID = 5)) OR (@Type = 'Manual' AND " & _
            "Allotments.Trans_ID = 1) OR (@Type = 'Manual with Income' AND Type = 'Income') OR @Type = '')" & _
            " AND ((Allotments.Trans_ID >= @TIDFrom AND " & _
            "Allotments.Trans_ID <= @TIDTo) OR (Allotments.Trans_ID = @TIDFrom AND @TIDTo = 0) OR " & _
            "(@TIDFrom = 0 AND @TIDTo = 0)) AND ((AlDate >= @TDateFrom AND AlDate <= @TDateTo) OR " & _
            "(AlDate = @TDateFrom AND @TDateTo = 0) OR (@TDateFrom = 0 AND @TDateTo = 0)) AND " & _
            "(Description LIKE @TDesc OR @TDesc = '') AND " & _
            "((ABS(Allotments.Amount) >= @TAmtFrom AND ABS(Allotments.Amount) <= @TAmtTo) OR " & _
            "(ABS(Allotments.Amount) = @TAmtFrom AND @TAmtTo = 0) OR (@TAmtFrom = 0 AND @TAmtTo = 0))"
 
         Dim cmdLedger As New OleDbCommand(S2, pblConnectionObject)

         'define parameters for command
         cmdLedger.Parameters.AddWithValue("@Type", TransType)
         cmdLedger.Parameters.AddWithValue("@TIDFrom", TransFrom).OleDbType = OleDbType.Integer
         cmdLedger.Parameters.AddWithValue("@TIDTo", TransTo).OleDbType = OleDbType.Integer
         cmdLedger.Parameters.AddWithValue("@TDateFrom", DateFrom).OleDbType = OleDbType.Date
         cmdLedger.Parameters.AddWithValue("@TDateto", DateTo).OleDbType = OleDbType.Date
         cmdLedger.Parameters.AddWithValue("@TDesc", Desc)
         cmdLedger.Parameters.AddWithValue("@TAmtFrom", AmtFrom).OleDbType = OleDbType.Currency
         cmdLedger.Parameters.AddWithValue("@TAmtTo", AmtTo).OleDbType = OleDbType.Currency

         'define reader
         Dim readerLedger As OleDbDataReader = cmdLedger.ExecuteReader()

         Dim NewRow As DataRow

         'get all allotments matching search criteria
         While readerLedger.Read()
            NewRow = TransTable.NewRow

            NewRow("TID") = readerLedger.GetValue(0)

            ' A linked transaction supplies the description and deleted mark. TType is set only
            ' for Income and is otherwise left empty.
            If Not readerLedger.IsDBNull(1) And Not readerLedger.IsDBNull(4) Then
               If readerLedger.GetString(1) = "Income" Then NewRow("TType") = "Manl (w/Inc)"

               If Not readerLedger.GetBoolean(4) Then
                  NewRow("TDesc") = "-- " & readerLedger.GetString(3)
                  NewRow("TDel") = ""
               Else
                  NewRow("TDesc") = "-- DELETED!!   [" & readerLedger.GetString(3) & "]"
                  NewRow("TDel") = "D"
               End If
            Else
               ' Unlinked rows are labelled from their Trans_ID: 10 is Auto, 1 is Manual and 5 is
               ' Archive. Any other ID gets no type or description.
               If NewRow("TID") = 10 Then
                  NewRow("TType") = "Auto"
                  NewRow("TDesc") = "-- Automatic allotment"
               ElseIf NewRow("TID") = 1 Then
                  NewRow("TType") = "Manual"
                  NewRow("TDesc") = "-- Manual allotment"
               ElseIf NewRow("TID") = 5 Then
                  NewRow("TType") = "Archive"
                  NewRow("TDesc") = "-- Archived allotment"
               End If

               NewRow("TDel") = ""
            End If

            NewRow("TDate") = readerLedger.GetDateTime(2)
            NewRow("TCatID") = readerLedger.GetValue(5)
            NewRow("TAmt") = readerLedger.GetValue(6)
            ' Allotment rows have no account, tracking or verified values, so these are filled
            ' with 0 or empty strings for the grid and the clipboard copy.
            NewRow("TActID") = 0
            NewRow("TAct") = ""
            NewRow("TTrck") = ""
            NewRow("TVer") = ""

            'add row to table
            TransTable.Rows.Add(NewRow)

         End While

         readerLedger.Close()

         'get additional data for transactions

         'prep command to get category name
         Dim cmdCat2 As New OleDbCommand("SELECT Name, Type FROM Categories WHERE CatInc_ID = @CatID", pblConnectionObject)

         'loop through table and get Category name and type
         For j = 0 To TransTable.Rows.Count - 1

            'get category name
            cmdCat2.Parameters.AddWithValue("@CatID", TransTable.Rows(j)("TCatID")).OleDbType = OleDbType.Integer

            'get category name and type
            readerLedger = cmdCat2.ExecuteReader()

            While readerLedger.Read()
               TransTable.Rows(j)("TCat") = readerLedger.GetString(0)
               ' The category type is put in front of the description, so "-- Manual allotment"
               ' becomes "<type> -- Manual allotment".
               TransTable.Rows(j)("TDesc") = readerLedger.GetString(1) & " " & TransTable.Rows(j)("TDesc")

               ' A TID below 1000 is blanked so it shows empty and cannot be opened for change.
               ' This happens only for rows whose category was found.
               If TransTable.Rows(j)("TID") < 1000 Then
                  TransTable.Rows(j)("TID") = DBNull.Value
               End If
            End While

            readerLedger.Close()

            cmdCat2.Parameters.Clear()

         Next

      End If

      pblConnectionObject.Close()

      ' With no results, a read-only notice is laid over the grid, and the grid and SortedView
      ' let go of an earlier refresh's rows. The notice of an earlier refresh is taken away first,
      ' as in the other ledgers.
      dgvLedger.Controls.Clear()
      If TransTable.Rows.Count <= 0 Then

         'no results fit criteria
         Dim txtMsg As TextBox
         txtMsg = New TextBox

         ' The notice has a fixed position and size inside the grid and does not move when the
         ' grid is resized.
         txtMsg.Location = New System.Drawing.Point(200, 50)
         txtMsg.Size = New System.Drawing.Size(300, 20)
         txtMsg.Text = "No items match the search criteria."
         txtMsg.TextAlign = HorizontalAlignment.Center
         txtMsg.BackColor = Color.Gold
         txtMsg.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
         txtMsg.ReadOnly = True

         SortedView = Nothing
         dgvLedger.DataSource = Nothing

         dgvLedger.Controls.Add(txtMsg)
      Else

         'sort all data, based upon date, transaction number and descripiton
         SortedView = New DataView
         ' The table's DefaultView is used, so SortedView shares TransTable's rows and sort.
         SortedView = TransTable.DefaultView
         SortedView.Sort = "TDate, TID, TDesc"

         'bind table to grid
         dgvLedger.AutoGenerateColumns = False

         ' Mono binds columns when DataSource is set (a later DataPropertyName is not rebound), so
         ' DataSource follows the column names.
         TrID.DataPropertyName = "TID"
         TrDate.DataPropertyName = "TDate"
         TrDescr.DataPropertyName = "TDesc"
         TrAmt.DataPropertyName = "TAmt"
         TrAcct.DataPropertyName = "TAct"
         Trtrckng.DataPropertyName = "TTrck"
         TrVrf.DataPropertyName = "TVer"
         TrCat.DataPropertyName = "TCat"
         TrType.DataPropertyName = "TType"
         TrDel.DataPropertyName = "TDel"
         dgvLedger.DataSource = SortedView

         'set last row as current one
         dgvLedger.CurrentCell = dgvLedger("TrID", SortedView.Count - 1)
      End If

      Me.Cursor = Cursors.Default

   End Sub

   ''' <summary>
   ''' Saves the window state, position and size under "TL" for Load to restore. A minimized state
   ''' is saved but not reapplied.
   ''' </summary>
   Private Sub TransLedger_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
      'called when the form is closing

      ' save window settings
      PublicRoutines.SaveWinSettings("TL", pblVersionName, Me.WindowState.ToString, _
                                     Me.Location.X.ToString, Me.Location.Y.ToString, _
                                     Me.Width.ToString, Me.Height.ToString, "")

   End Sub

   Private Sub tsToolstrip_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsToolstrip.ItemClicked
      'determines what action to take when toolbar item is clicked

      Dim CurrRow As Integer

      ' Actions are chosen by the clicked item's position in the toolstrip, so reordering the
      ' items changes which action runs.
      Select Case tsToolstrip.Items.IndexOf(e.ClickedItem)

         Case 1     'change transaction

            ' A transaction ID of 0 is passed when no row is current or the row's TrID is blank.
            CurrRow = 0

            If Not dgvLedger.CurrentCell Is Nothing AndAlso Not dgvLedger("TrID", dgvLedger.CurrentCell.RowIndex).Value Is DBNull.Value Then
               CurrRow = dgvLedger("TrID", dgvLedger.CurrentCell.RowIndex).Value
            End If

            PublicRoutines.ChangeTransaction(CurrRow)

         Case 3     're-read all data and refresh

            RefreshLedger()

         Case 5        'copy ledger

            CopyLedger()

         Case 7     'search again
            ' Closes this ledger, then brings an existing search window back to the front,
            ' restoring it if minimized. If there is none, a new search window is opened as a
            ' child of the active form.
            Me.Close()

            'bring an open search screen to front, or open a new one
            Dim f As Form
            For Each f In Windows.Forms.Form.ActiveForm.MdiChildren

               If f.Name = TransSearch.Name Then

                  If f.WindowState = FormWindowState.Minimized Then
                     f.WindowState = FormWindowState.Normal
                  End If

                  f.BringToFront()

                  Exit Sub

               End If

            Next

            Dim NewSearch As New TransSearch
            NewSearch.MdiParent = Windows.Forms.Form.ActiveForm
            NewSearch.Show()

      End Select

   End Sub

   Private Sub dgvLedger_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvLedger.CellDoubleClick
      'if a transaction is clicked on, transfer to Transaction Change screen

      Dim TID As Integer
      Dim ChanTran As TransChange

      ' Only rows with a non-blank TrID open the change dialog. The dialog is modal and is
      ' disposed once it closes.
      If TransTable.Rows.Count > 0 AndAlso Not dgvLedger("TrID", dgvLedger.CurrentCell.RowIndex).Value Is DBNull.Value Then

         TID = dgvLedger("TrID", dgvLedger.CurrentCell.RowIndex).Value
         ChanTran = New TransChange
         ChanTran.GetInput(TID)
         ChanTran.ShowDialog()
         ChanTran.Dispose()

      End If

   End Sub


   ''' <summary>
   ''' Builds tab-separated text with a header line and then one line per row in the current sort
   ''' order. TActID and TCatID are skipped, so the ten values match the ten header names. With no
   ''' results, only the header line is copied.
   ''' </summary>
   Public Sub CopyLedger()
      'assembles and copies Ledger to clipboard

      Dim CS As String
      Dim ColCount As Integer = 0
      Dim R As DataRowView
      Dim Title As String = TrID.HeaderText & vbTab & TrDate.HeaderText & vbTab & TrDescr.HeaderText & vbTab & _
                            TrAmt.HeaderText & vbTab & TrAcct.HeaderText & vbTab & Trtrckng.HeaderText & vbTab & _
                            TrVrf.HeaderText & vbTab & TrCat.HeaderText & vbTab & TrType.HeaderText & vbTab & TrDel.HeaderText

      If Not SortedView Is Nothing Then
      For Each R In SortedView

         If Not Title = "" Then
            Title = Title & vbCrLf
         End If

         For ColCount = 0 To SortedView.Table.Columns.Count - 1

            ' A skipped column continues before its tab is written, so no empty field is added.
            ' Every other column except the first is preceded by a tab.
            Select Case ColCount

               Case 4, 8
                  Continue For
               Case Is <> 0
                  Title = Title & vbTab

            End Select

            ' DBNull values are copied as empty fields, and the amount column is formatted in the
            ' current culture's currency format.
            If R(ColCount) Is DBNull.Value Then

               CS = ""

            Else
               Select Case ColCount

                  Case 3
                     CS = Format(CDec(R(ColCount)), "c")
                  Case Else
                     CS = CStr(R(ColCount))

               End Select
            End If

            Title = Title & CS

         Next

      Next
      End If

      Clipboard.SetDataObject(Title)
      MsgBox("Ledger has been copied to your system clipboard")

   End Sub

End Class
