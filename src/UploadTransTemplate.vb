' Loads bank transactions into the UploadTB table from one of three sources: a tab-separated text
' file, a QIF file, or OFX/QFX content given as a file or passed in directly as a string. It then
' flags or drops rows already recorded for the account and shows the rest in an editable grid,
' where the user picks type, category, transfer account and income allocation. GetInput must run
' before the form loads, because the Load handler uses its values to choose the parser and to run
' the duplicate query. The grid handlers call TypeCapture, CategoryCapture, AllocationCapture and
' SkipCapture to keep each row's read-only cells, grey colouring and default combo values matched
' to its type. cbtUpload_Click checks every unskipped row in one pass and writes them to the
' database in a second pass, treating the blank " " combo entry as a missing choice.
Imports System.IO
Imports System.Data.OleDb

Public Class UploadTransTemplate
    ''' <summary>
    ''' Two-dimensional lists filled in Load from PublicRoutines. Column 0 holds the value compared
    ''' with the pbl...ID settings and written as the ID when posting. Column 1 holds the display
    ''' name added to the combo column. Column 2 (column 3 for AccountList) holds the text "True"
    ''' for the preferred entry. Each combo starts with a blank item, so combo item k corresponds to
    ''' array row k - 1.
    ''' </summary>
    Dim CategoryList(,) As String
    Dim AccountList(,) As String
    Dim IncomeList(,) As String


    ''' <summary>
    ''' Default names written into empty combo cells. Each is the first list entry, replaced by any
    ''' entry flagged "True" (the last flagged one wins), or " " when the list is empty.
    ''' </summary>
    Dim PrefCat As String
    Dim PrefInc As String
    Dim PrefAct As String
    ''' <summary>
    ''' Display names matched against pblOtherDebtActID, pblDebtPayCatID and pblFreeCatID in Load.
    ''' Each stays Nothing when no list row matches. CategoryCapture and cbtUpload_Click compare
    ''' cell values with them by name.
    ''' </summary>
    Dim OtherDAct As String
    Dim DPaymentCat As String
    Dim FreeCat As String
    ''' <summary>
    ''' One row per imported transaction. The grid is bound to this table, so user edits and the
    ''' code's writes to its rows end up in the same place.
    ''' </summary>
    Friend UploadTB As DataTable
    ''' <summary>
    ''' For "DirectOFX", Path_or_String carries the OFX text itself; for the other file types it is
    ''' a file path.
    ''' </summary>
    Dim Path_or_String, fileType As String
    Dim ActID As Integer
    Dim ActNm, ActTp As String
    ''' <summary>
    ''' True when the first line of a text file holds column labels and must be skipped.
    ''' </summary>
    Dim LblRow As Boolean
    ''' <summary>
    ''' Set False before dgvTemplate.EndEdit in dgvTemplate_CellLeave and set True by
    ''' dgvTemplate_DataError, so the caller can tell whether the edited text parsed.
    ''' </summary>
    Dim cancelAction As Boolean
    ''' <summary>
    ''' Counts DataError events since the last user action. Each handler resets it to 0, so only the
    ''' first error of a burst shows a message box.
    ''' </summary>
    Dim errorCounter As Integer
    'MovingCell is set while dgvTemplate_CellValueChanged moves the current cell: under Mono each move commits the
    'cell again and raises CellValueChanged again
    Dim MovingCell As Boolean
    ''' <summary>
    ''' Comma-separated record numbers such as "3, 7". Load builds them for the Activated messages,
    ''' and cbtUpload_Click rebuilds them for its own checks.
    ''' </summary>
    Dim missingDateRecs, missingDescrRecs As String
    ''' <summary>
    ''' Set by the duplicate check in Load. duplicates means a row was ticked Skip as a possible
    ''' duplicate; deleted means a row was dropped as a certain one.
    ''' </summary>
    Dim duplicates, deleted As Boolean

    ''' <summary>
    ''' Stores the caller's input. It must be called before the form is shown, since the Load
    ''' handler reads every one of these fields.
    ''' </summary>
    Friend Sub GetInput(ByVal PathorString As String, ByVal FType As String, ByVal AcID As Integer, ByVal AcNm As String, ByVal AcTp As String, ByVal LbRow As Boolean)

        Path_or_String = PathorString
        fileType = FType
        ActID = AcID
        ActNm = AcNm
        ActTp = AcTp
        LblRow = LbRow

    End Sub

    ''' <summary>
    ''' Builds the combo lists, parses the input into UploadTB and checks each row against the
    ''' database for duplicates. It then either shows a "no new transactions" banner or binds the
    ''' grid and formats each row.
    ''' </summary>
    Private Sub UploadTransTemplate_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Activated fires once the form is visible, so the summary messages prepared below appear
        ' over the loaded grid. The handler removes itself on its first run, so they show only
        ' once.
        AddHandler Activated, AddressOf UploadTransTemplate_Activated
        errorCounter = 0

        lblTitle.Text = "New transaction for account - " & ActNm

        If ActTp <> "Checking" Then
            colTracking.HeaderText = "Trck#"
        End If
        colAmount.ToolTipText = "Transaction Amount" & vbCrLf & "Withdrawals(expenses) are positive, deposits(incomes) are negative."

        ' The blank first item is the "not chosen" value. cbtUpload_Click reports cells holding "
        ' " as missing, and its ID lookups subtract 1 from the item index to skip this item.
        colCategory.Items.Add(" ")
        PrefCat = " "
        CategoryList = PublicRoutines.CategoryArray
        ' Example: with rows (5, "Food", "False") and (9, "Rent", "True"), the combo gets " ",
        ' "Food", "Rent" and PrefCat ends as "Rent". With no row flagged, it would stay "Food".
        For r As Integer = 0 To CategoryList.GetUpperBound(0)
            colCategory.Items.Add(CategoryList(r, 1))
            If r = 0 Then PrefCat = CategoryList(r, 1)
            If CategoryList(r, 2) = "True" Then
                PrefCat = CategoryList(r, 1)
            End If
            If CategoryList(r, 0) = pblDebtPayCatID Then DPaymentCat = CategoryList(r, 1)
            If CategoryList(r, 0) = pblFreeCatID Then FreeCat = CategoryList(r, 1)
        Next

        colIncome.Items.Add(" ")
        PrefInc = " "
        IncomeList = PublicRoutines.IncomeArray
        For r As Integer = 0 To IncomeList.GetUpperBound(0)
            colIncome.Items.Add(IncomeList(r, 1))
            If r = 0 Then PrefInc = IncomeList(r, 1)
            If IncomeList(r, 2) = "True" Then
                PrefInc = IncomeList(r, 1)
            End If
        Next

        colToAccount.Items.Add(" ")
        PrefAct = " "
        ' AccountList marks its preferred entry in column 3, not column 2 as the category and
        ' income lists do.
        AccountList = PublicRoutines.AccountArray(True)
        For r As Integer = 0 To AccountList.GetUpperBound(0)
            colToAccount.Items.Add(AccountList(r, 1))
            If r = 0 Then PrefAct = AccountList(r, 1)
            If AccountList(r, 3) = "True" Then
                PrefAct = AccountList(r, 1)
            End If
            If AccountList(r, 0) = pblOtherDebtActID Then OtherDAct = AccountList(r, 1)
        Next

        ' Columns added without a type hold strings. TSkip and TVerf are Boolean, the money
        ' columns Decimal and the ID columns Single. The name columns feed the combo columns;
        ' their matching ID columns are filled only during validation in cbtUpload_Click.
        UploadTB = New DataTable("UplTB")
        UploadTB.Columns.Add("TNum", GetType(System.Single))
        UploadTB.Columns.Add("TSkip", GetType(System.Boolean))
        UploadTB.Columns.Add("TType")
        UploadTB.Columns.Add("TDate", GetType(System.DateTime))
        UploadTB.Columns.Add("TTrck")
        UploadTB.Columns.Add("TDscr")
        UploadTB.Columns.Add("TAmnt", GetType(System.Decimal))
        UploadTB.Columns.Add("TCatID", GetType(System.Single))
        UploadTB.Columns.Add("TCatNm")
        UploadTB.Columns.Add("TRemb", GetType(System.Decimal))
        UploadTB.Columns.Add("TAllc", GetType(System.Decimal))
        UploadTB.Columns.Add("TTActID", GetType(System.Single))
        UploadTB.Columns.Add("TTActNm")
        UploadTB.Columns.Add("TVerf", GetType(System.Boolean))
        UploadTB.Columns.Add("TIncID", GetType(System.Single))
        UploadTB.Columns.Add("TIncNm")
        UploadTB.Columns.Add("TFITID")

        ' Each parser appends rows to UploadTB. On a parse error it calls InvalidFile or
        ' InvalidOFXFile, which set DialogResult to Abort and close the form, and then returns at
        ' once. An unrecognised fileType leaves the table empty.
        Select Case fileType
            Case "TXT"
                TextFile()
            Case "QIF"
                QIFFile()
            Case "OFX", "QFX"
                OFXFile()
            Case "DirectOFX"
                ParseOFX(Path_or_String)
        End Select

        duplicates = False
        deleted = False
        missingDateRecs = ""
        missingDescrRecs = ""

        ' Finds existing records for this account that either share the date and amount, or share
        ' a non-empty FI_TID. A match on FI_TID identifies a certain duplicate; a match on date
        ' and amount alone only a possible one.
        Dim cmdCheck1 As New OleDbCommand("SELECT FI_TID FROM Transactions INNER JOIN Trans_Account ON Transactions.Trans_ID = Trans_Account.Trans_ID WHERE (TrDate = @TDate AND Act_ID = @TAccount AND Amount = @TAmount) OR (FI_TID <> '' AND FI_TID = @TFITID AND Act_ID = @TAccount)", pblConnectionObject)
        Dim TReader As OleDbDataReader
        Dim TmpNum As Integer
        Dim TT As DataRow
        Dim DuplX, DeletX As Boolean

        pblConnectionObject.Open()

        ' VB evaluates the For upper bound once. When a deleted row shrinks UploadTB.Rows, the
        ' extra check below stops the loop, and r = r - 1 makes the next pass revisit the index
        ' the following row moved into.
        For r As Integer = 0 To UploadTB.Rows.Count - 1

            If r > UploadTB.Rows.Count - 1 Then Exit For
            TT = UploadTB.Rows(r)
            DeletX = False
            DuplX = False
            ' TmpNum is the 1-based record number shown in the grid and in messages. Deleted rows
            ' are removed before it is set, so the numbers stay consecutive. Example: if row 2 of
            ' 4 is deleted, the old rows 3 and 4 become records 2 and 3.
            TmpNum = r + 1

            'check for duplicate
            'First check if there is an amount on record
            If TT.Item("TAmnt") > -999999999999 And TT.Item("TAmnt") < 999999999999 Then
                ' Only rows whose amount lies within ±999,999,999,999 are looked up, the same
                ' limit cbtUpload_Click enforces. The parameters are cleared after each row, so
                ' every lookup adds a fresh set.
                cmdCheck1.Parameters.AddWithValue("@TDate", TT.Item("TDate")).OleDbType = OleDbType.Date
                cmdCheck1.Parameters.AddWithValue("@TAccount", ActID).OleDbType = OleDbType.Integer
                cmdCheck1.Parameters.AddWithValue("@TAmount", TT.Item("TAmnt")).OleDbType = OleDbType.Currency
                cmdCheck1.Parameters.AddWithValue("@TFITID", TT.Item("TFITID"))
                TReader = cmdCheck1.ExecuteReader
                ' Each returned record is tested until the row is deleted. If the row's non-empty
                ' FITID equals the record's FI_TID, the row is removed and DuplX cleared;
                ' otherwise the row is ticked Skip as a possible duplicate. A later FITID match
                ' still deletes a row already ticked Skip.
                Do While TReader.Read
                    If DeletX = False Then
                        If TT.Item("TFITID") <> "" And TT.Item("TFITID") = TReader.GetString(0) Then
                            TT.Delete()
                            r = r - 1
                            DeletX = True
                            DuplX = False
                        Else
                            TT.Item("TSkip") = True
                            DuplX = True
                        End If
                    End If
                Loop
                TReader.Close()
                cmdCheck1.Parameters.Clear()
            End If

            If DuplX Then duplicates = True
            If DeletX Then
                deleted = True
            Else
                TT.Item("TNum") = TmpNum
                ' Rows without a date or description are kept but listed, so the user can fill
                ' them in the grid before posting.
                If TT.Item("TDate") Is System.DBNull.Value Then
                    If missingDateRecs = "" Then
                        missingDateRecs = TmpNum
                    Else
                        missingDateRecs = missingDateRecs & ", " & TmpNum
                    End If
                End If
                ' Tracking text longer than 50 characters and descriptions longer than 100 are cut
                ' to those lengths, with a message naming the record.
                If TT.Item("TTrck").ToString.Length > 50 Then
                    TT.Item("TTrck") = TT.Item("TTrck").ToString.Substring(0, 50)
                    MsgBox("The tracking code in record number " & TmpNum & " was shortened to 50 characters.", MsgBoxStyle.Information, "Data adjusted")
                End If
                If TT.Item("TDscr") Is System.DBNull.Value Then
                    If missingDescrRecs = "" Then
                        missingDescrRecs = TmpNum
                    Else
                        missingDescrRecs = missingDescrRecs & ", " & TmpNum
                    End If
                ElseIf TT.Item("TDscr") = "" Then
                    If missingDescrRecs = "" Then
                        missingDescrRecs = TmpNum
                    Else
                        missingDescrRecs = missingDescrRecs & ", " & TmpNum
                    End If
                ElseIf TT.Item("TDscr").ToString.Length > 100 Then
                    TT.Item("TDscr") = TT.Item("TDscr").ToString.Substring(0, 100)
                    MsgBox("The description in record number " & TmpNum & " was shortened to 100 characters.", MsgBoxStyle.Information, "Data adjusted")
                End If
            End If
            TT = Nothing
        Next

        pblConnectionObject.Close()

        ' With no rows left, a direct OFX import keeps the button, relabelled "Next". A click then
        ' runs cbtUpload_Click over an empty table, which only updates the account's LastSync
        ' date, refreshes the main screen balances and closes with OK.
        If UploadTB.Rows.Count <= 0 Then
            If fileType = "DirectOFX" Then
                cbtUpload.Text = "Next"
            Else
                cbtUpload.Visible = False
            End If
            cbtVerify.Visible = False

            ' The message is a read-only TextBox placed on top of the empty grid; Select(0, 0)
            ' leaves none of its text highlighted.
            Dim NoTrans As New TextBox
            NoTrans.Location = New Point(200, 50)
            NoTrans.Size = New Size(500, 20)
            NoTrans.Text = "No new transactions imported for account - " & ActNm
            NoTrans.TextAlign = HorizontalAlignment.Center
            NoTrans.BackColor = Color.Gold
            NoTrans.Font = New Font("Arial", 12, FontStyle.Bold)
            NoTrans.ReadOnly = True
            dgvTemplate.Controls.Add(NoTrans)

            NoTrans.Select(0, 0)

            Me.Cursor = Cursors.Default

        Else
            ' With AutoGenerateColumns off, the grid shows only the designer's columns, each bound
            ' below by DataPropertyName. TCatID, TTActID, TIncID and TFITID therefore stay off
            ' screen.
            dgvTemplate.AutoGenerateColumns = False

            colNum.DataPropertyName = "TNum"
            colSkip.DataPropertyName = "TSkip"
            colType.DataPropertyName = "TType"
            colDate.DataPropertyName = "TDate"
            colTracking.DataPropertyName = "TTrck"
            colDescription.DataPropertyName = "TDscr"
            colAmount.DataPropertyName = "TAmnt"
            colVerification.DataPropertyName = "TVerf"
            colCategory.DataPropertyName = "TCatNm"
            colToAccount.DataPropertyName = "TTActNm"
            colReimburse.DataPropertyName = "TRemb"
            colAllocation.DataPropertyName = "TAllc"
            colIncome.DataPropertyName = "TIncNm"
            ' Mono binds columns when DataSource is set (a later DataPropertyName is not rebound).
            dgvTemplate.DataSource = UploadTB

            ' Grid row r shows UploadTB row r here. TypeCapture, CategoryCapture and
            ' cbtUpload_Click rely on this pairing when they index both by one row number.
            For r As Integer = 0 To UploadTB.Rows.Count - 1
                TypeCapture(r)
                SkipCapture(r)
            Next

            ' The edit handlers are attached only after the initial formatting pass, so they
            ' respond to user edits and not to the writes TypeCapture makes above.
            AddHandler dgvTemplate.CellValueChanged, AddressOf dgvTemplate_CellValueChanged
            AddHandler dgvTemplate.CellLeave, AddressOf dgvTemplate_CellLeave

        End If

    End Sub

    ''' <summary>
    ''' Shows the summaries gathered in Load: missing dates, missing descriptions and duplicates.
    ''' Rows dropped as certain duplicates are mentioned only for file imports, not for "DirectOFX".
    ''' </summary>
    Private Sub UploadTransTemplate_Activated(ByVal sender As Object, ByVal e As System.EventArgs)

        RemoveHandler Activated, AddressOf UploadTransTemplate_Activated
        If missingDateRecs.Length > 0 Then
            MsgBox("The date is missing in record numbers: " & vbLf & missingDateRecs & vbLf & vbLf & "You will need to enter a date before completing the import.", MsgBoxStyle.Information, "Missing data")
        End If
        If missingDescrRecs.Length > 0 Then
            MsgBox("The description is missing in record numbers: " & vbLf & missingDescrRecs & vbLf & vbLf & "You will need to enter a description before completing the import.", MsgBoxStyle.Information, "Missing data")
        End If
        If duplicates Then
            Dim AdditText As String = ""
            If deleted And (fileType <> "DirectOFX") Then
                AdditText = vbLf & vbLf & "Also note that 3D Budget has automatically ignored some other transactions from the file that were definitely duplicates.  These were removed to make the import process easier for you."
            End If

            MsgBox("Some of the imported transactions may be duplicates of existing transactions." & vbLf & vbLf & "The transactions that have been identified as possible duplicates have been checked in the Skip column.  If they are not actually duplicates, remove the check mark to add them as normal." & AdditText, MsgBoxStyle.Information, "Duplicates found")
        ElseIf deleted And (fileType <> "DirectOFX") Then
            MsgBox("Note that 3D Budget has automatically ignored some transactions from the file that were definitely duplicates.  These were removed to make the import process easier for you.", MsgBoxStyle.Information, "Duplicates found")
        End If

    End Sub

    ''' <summary>
    ''' Parses a tab-separated file whose fields are date, tracking code, description and amount,
    ''' then optionally reimbursement and allocation. Any field may be wrapped in double quotes. The
    ''' first bad line stops the whole import through InvalidFile.
    ''' </summary>
    Private Sub TextFile()
        Dim FileReader As StreamReader
        Dim lineNum As Integer = 0
        Dim TT As DataRow
        Dim TmpStrt, TmpEnd, TmpSecEnd As Integer
        Dim TmpLine As String
        Dim LineEnd As Boolean
        Dim TmpRmb As Decimal

        FileReader = New StreamReader(Path_or_String)
        Try
        ' Example: the line "DATE<TAB>0042<TAB>Groceries<TAB>-25.10" gives tracking code 42,
        ' description Groceries and amount -25.10. With no tab after the amount, LineEnd skips the
        ' optional fields.
        Do While FileReader.Peek() >= 0
            lineNum += 1
            TmpLine = FileReader.ReadLine
            ' With a labels row, the first line read is discarded and the second is parsed while
            ' lineNum is still 1.
            If lineNum = 1 And LblRow = True Then
                TmpLine = FileReader.ReadLine
            End If
            ' An empty line, including a trailing blank line, stops the import instead of being
            ' skipped.
            If TmpLine = "" Then
                InvalidFile("The line is empty", lineNum)
                Exit Sub
            End If
            LineEnd = False
            TT = UploadTB.NewRow
            TmpStrt = 0
            ' TmpEnd is the tab that ends the field. IndexOf returns -1 when no tab remains, which
            ' is below TmpStrt and so is reported as a missing tab.
            TmpEnd = TmpLine.IndexOf(ControlChars.Tab, TmpStrt)
            If TmpEnd < TmpStrt Then
                InvalidFile("There are no tabs after Date.", lineNum)
                Exit Sub
            End If
            ' TmpSecEnd keeps the tab's position because TmpEnd may move back over a closing
            ' quote; the next field always starts just after the tab. Quotes are stripped only
            ' when the field has at least two characters.
            TmpSecEnd = TmpEnd
            If TmpEnd > TmpStrt + 1 Then
                If TmpLine.Substring(TmpStrt, 1) = """" Then
                    TmpStrt += 1
                End If
                If TmpLine.Substring(TmpEnd - 1, 1) = """" Then
                    TmpEnd -= 1
                End If
            End If
            If IsDate(TmpLine.Substring(TmpStrt, TmpEnd - TmpStrt)) Then
                TT.Item("TDate") = CDate(TmpLine.Substring(TmpStrt, TmpEnd - TmpStrt))
            Else
                If lineNum = 1 Then
                    InvalidFile("Date is not in correct format or missing." & vbLf & "Make sure you correctly handled the labels row.", lineNum)
                Else
                    InvalidFile("Date is not in correct format or missing.", lineNum)
                End If
                Exit Sub
            End If
            TmpStrt = TmpSecEnd + 1
            TmpEnd = TmpLine.IndexOf(ControlChars.Tab, TmpStrt)
            If TmpEnd < TmpStrt Then
                InvalidFile("There are no tabs after Tracking.", lineNum)
                Exit Sub
            End If
            TmpSecEnd = TmpEnd
            If TmpEnd > TmpStrt + 1 Then
                If TmpLine.Substring(TmpStrt, 1) = """" Then
                    TmpStrt += 1
                End If
                If TmpLine.Substring(TmpEnd - 1, 1) = """" Then
                    TmpEnd -= 1
                End If
            End If
            ' Leading zeros are dropped, so "00123" becomes "123". The FITID joins the account ID,
            ' the date as text and the code's last 60 characters; for account 7 it is "7", then
            ' the date text, then "123". An empty code gives an empty FITID, which the duplicate
            ' query never matches on FI_TID.
            If TmpEnd - TmpStrt > 0 Then
                TT.Item("TTrck") = TmpLine.Substring(TmpStrt, TmpEnd - TmpStrt)
                TT.Item("TTrck") = TT.Item("TTrck").ToString.TrimStart("0".ToCharArray)
                If TT.Item("TTrck").ToString.Trim.Length > 0 Then
                    TT.Item("TFITID") = TT.Item("TTrck").ToString.Trim
                    If TT.Item("TFITID").ToString.Length > 60 Then
                        TT.Item("TFITID") = TT.Item("TFITID").ToString.Substring(TT.Item("TFITID").ToString.Length - 60)
                    End If
                    TT.Item("TFITID") = CStr(ActID) & TT.Item("TDate").ToString & TT.Item("TFITID")
                Else
                    TT.Item("TFITID") = ""
                End If
            Else
                TT.Item("TTrck") = ""
                TT.Item("TFITID") = ""
            End If
            TmpStrt = TmpSecEnd + 1
            TmpEnd = TmpLine.IndexOf(ControlChars.Tab, TmpStrt)
            If TmpEnd < TmpStrt Then
                InvalidFile("There are no tabs after Description.", lineNum)
                Exit Sub
            End If
            TmpSecEnd = TmpEnd
            If TmpEnd > TmpStrt + 1 Then
                If TmpLine.Substring(TmpStrt, 1) = """" Then
                    TmpStrt += 1
                End If
                If TmpLine.Substring(TmpEnd - 1, 1) = """" Then
                    TmpEnd -= 1
                End If
            End If
            ' An empty description leaves TDscr DBNull, and Load then lists the record as missing
            ' its description.
            If TmpEnd - TmpStrt > 0 Then
                TT.Item("TDscr") = TmpLine.Substring(TmpStrt, TmpEnd - TmpStrt)
            End If
            TmpStrt = TmpSecEnd + 1
            ' The amount may be the last field. With no tab after it, the field runs to the end of
            ' the line and LineEnd skips the optional fields.
            TmpEnd = TmpLine.IndexOf(ControlChars.Tab, TmpStrt)
            If TmpEnd < TmpStrt Then
                TmpEnd = TmpLine.Length
                LineEnd = True
            End If
            TmpSecEnd = TmpEnd
            ' TmpEnd <= TmpStrt means the amount field is empty, including a line that ends right
            ' after the description's tab.
            If TmpEnd <= TmpStrt Then
                InvalidFile("Amount is missing", lineNum)
                Exit Sub
            ElseIf TmpEnd > TmpStrt + 1 Then
                If TmpLine.Substring(TmpStrt, 1) = """" Then
                    TmpStrt += 1
                End If
                If TmpLine.Substring(TmpEnd - 1, 1) = """" Then
                    TmpEnd -= 1
                End If
            End If
            If IsNumeric(TmpLine.Substring(TmpStrt, TmpEnd - TmpStrt)) Then
                TT.Item("TAmnt") = CDec(TmpLine.Substring(TmpStrt, TmpEnd - TmpStrt))
            Else
                InvalidFile("Amount must be a numeric value", lineNum)
                Exit Sub
            End If
            ' Reimbursement is capped at the amount, with a message; for example, amount 40 with
            ' reimbursement 55 stores 40. An empty field leaves TRemb DBNull and sets TmpRmb to 0.
            If Not LineEnd Then
                TmpStrt = TmpSecEnd + 1
                TmpEnd = TmpLine.IndexOf(ControlChars.Tab, TmpStrt)
                If TmpEnd < TmpStrt Then
                    TmpEnd = TmpLine.Length
                    LineEnd = True
                End If
                TmpSecEnd = TmpEnd
                If TmpEnd > TmpStrt + 1 Then
                    If TmpLine.Substring(TmpStrt, 1) = """" Then
                        TmpStrt += 1
                    End If
                    If TmpLine.Substring(TmpEnd - 1, 1) = """" Then
                        TmpEnd -= 1
                    End If
                End If
                If TmpEnd - TmpStrt = 0 Then
                    TmpRmb = 0
                Else
                    If IsNumeric(TmpLine.Substring(TmpStrt, TmpEnd - TmpStrt)) Then
                        TT.Item("TRemb") = CDec(TmpLine.Substring(TmpStrt, TmpEnd - TmpStrt))
                        If TT.Item("TRemb") > TT.Item("TAmnt") Then
                            MsgBox("Loan Reimbursement cannot be greater than Transaction Amount.  Row number " & lineNum & " has been adjusted.", MsgBoxStyle.Information, "Invalid amounts")
                            TT.Item("TRemb") = TT.Item("TAmnt")
                        End If
                        TmpRmb = TT.Item("TRemb")
                    Else
                        InvalidFile("Reimbursement amount must be a numeric value", lineNum)
                        Exit Sub
                    End If
                End If
            End If
            ' Allocation is capped at the amount minus TmpRmb. Example: amount 100, reimbursement
            ' 30 and allocation 90 store an allocation of 70.
            If Not LineEnd Then
                TmpStrt = TmpSecEnd + 1
                TmpEnd = TmpLine.IndexOf(ControlChars.Tab, TmpStrt)
                If TmpEnd < TmpStrt Then
                    TmpEnd = TmpLine.Length
                End If
                If TmpEnd > TmpStrt + 1 Then
                    If TmpLine.Substring(TmpStrt, 1) = """" Then
                        TmpStrt += 1
                    End If
                    If TmpLine.Substring(TmpEnd - 1, 1) = """" Then
                        TmpEnd -= 1
                    End If
                End If
                If TmpEnd - TmpStrt <> 0 Then
                    If IsNumeric(TmpLine.Substring(TmpStrt, TmpEnd - TmpStrt)) Then
                        TT.Item("TAllc") = CDec(TmpLine.Substring(TmpStrt, TmpEnd - TmpStrt))
                        If TT.Item("TAllc") > TT.Item("TAmnt") - TmpRmb Then
                            MsgBox("Income Allocation plus Loan Reimbursement cannot be greater than Transaction Amount.  Row number " & lineNum & " has been adjusted.", MsgBoxStyle.Information, "Invalid amounts")
                            TT.Item("TAllc") = TT.Item("TAmnt") - TmpRmb
                        End If
                    Else
                        InvalidFile("Allocation amount must be a numeric value", lineNum)
                        Exit Sub
                    End If
                End If
            End If
            ' Any reimbursement or allocation makes the row Income. Otherwise a positive amount is
            ' Income for checking or the cash account, and TransferIn for credit or the other-debt
            ' account; everything else is Expense. Example: +50 in a credit account gives
            ' TransferIn, and -25 in checking gives Expense.
            If ((ActTp = "Checking" Or ActID = pblCashActID) And TT.Item("TAmnt") > 0) Or TT.Item("TRemb") IsNot System.DBNull.Value Or TT.Item("TAllc") IsNot System.DBNull.Value Then
                TT.Item("TType") = "Income"
            ElseIf (ActTp = "Credit" Or ActID = pblOtherDebtActID) And TT.Item("TAmnt") > 0 Then
                TT.Item("TType") = "TransferIn"
            Else
                TT.Item("TType") = "Expense"
            End If
            ' New rows start unverified and not skipped; the duplicate check in Load may tick Skip
            ' afterwards.
            TT.Item("TVerf") = False
            TT.Item("TSkip") = False
            UploadTB.Rows.Add(TT)

        Loop
        Finally
            FileReader.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Reads a QIF file line by line. A line starting with "!" is a header that opens the first
    ''' record, and "^" closes a record so the next non-empty line opens another. D, P, T and N
    ''' lines fill the date, description, amount and tracking code; lines with any other first
    ''' letter are ignored.
    ''' </summary>
    Private Sub QIFFile()
        Dim FileReader As StreamReader
        Dim TmpLine As String
        Dim RowOK As Boolean = False
        Dim lineNum As Integer = 0
        Dim TT As DataRow = Nothing

        FileReader = New StreamReader(Path_or_String)
        Try
        Do While FileReader.Peek() >= 0
            lineNum += 1
            TmpLine = FileReader.ReadLine
            ' The header line itself is not parsed: the line after it is read at once and handled
            ' in its place.
            If TmpLine.StartsWith("!") = True Then
                RowOK = True
                TmpLine = FileReader.ReadLine
            End If
            If TmpLine = "" Then Continue Do

            ' Rows are created only when a record has content, so a final "^" followed only by
            ' blank lines adds no empty row.
            If RowOK Then
                TT = UploadTB.NewRow
                RowOK = False
            End If

            ' Before any header TT is Nothing, so a D, P, T, N or ^ line would have no row to
            ' fill.
            If TT Is Nothing AndAlso "DPTN^".Contains(TmpLine.Substring(0, 1)) Then
                InvalidFile("The file does not start with a header line.", lineNum)
                Exit Sub
            End If

            Select Case TmpLine.Substring(0, 1)
                Case "D"
                    If IsDate(TmpLine.Substring(1)) Then
                        TT.Item("TDate") = CDate(TmpLine.Substring(1))
                    Else
                        InvalidFile("Date is not in correct format or missing.", lineNum)
                        Exit Sub
                    End If
                Case "P"
                    TT.Item("TDscr") = TmpLine.Substring(1)
                    If TT.Item("TDscr") IsNot System.DBNull.Value Then
                        TT.Item("TDscr") = TT.Item("TDscr").ToString.Trim
                    End If
                Case "T"
                    If IsNumeric(TmpLine.Substring(1)) Then
                        TT.Item("TAmnt") = CDec(TmpLine.Substring(1))
                    Else
                        InvalidFile("Amount must be a numeric value", lineNum)
                        Exit Sub
                    End If
                ' Leading zeros are removed, and the FITID is the account ID followed by the
                ' code's last 60 characters. For account 7 and the line "N000456", it is "7456".
                Case "N"
                    TT.Item("TTrck") = TmpLine.Substring(1)
                    If TT.Item("TTrck") IsNot System.DBNull.Value Then
                        TT.Item("TTrck") = TT.Item("TTrck").ToString.Trim
                        TT.Item("TTrck") = TT.Item("TTrck").ToString.TrimStart("0".ToCharArray)
                        If TT.Item("TTrck").ToString.Length > 0 Then
                            TT.Item("TFITID") = TT.Item("TTrck")
                            If TT.Item("TFITID").ToString.Length > 60 Then
                                TT.Item("TFITID") = TT.Item("TFITID").ToString.Substring(TT.Item("TFITID").ToString.Length - 60)
                            End If
                            TT.Item("TFITID") = ActID & TT.Item("TFITID")
                        End If
                    End If
                ' Closing a record turns a missing FITID into "" and a missing amount into 0, then
                ' picks the type. A positive amount is Income for checking or the cash account and
                ' TransferIn for credit or the other-debt account; anything else is an Expense.
                Case "^"
                    If TT.Item("TFITID") Is System.DBNull.Value Then
                        TT.Item("TFITID") = ""
                    End If
                    If TT.Item("TAmnt") Is System.DBNull.Value Then
                        TT.Item("TAmnt") = 0
                    End If
                    If (ActTp = "Checking" Or ActID = pblCashActID) And TT.Item("TAmnt") > 0 Then
                        TT.Item("TType") = "Income"
                    ElseIf (ActTp = "Credit" Or ActID = pblOtherDebtActID) And TT.Item("TAmnt") > 0 Then
                        TT.Item("TType") = "TransferIn"
                    Else
                        TT.Item("TType") = "Expense"
                    End If
                    TT.Item("TVerf") = False
                    TT.Item("TSkip") = False
                    UploadTB.Rows.Add(TT)
                    RowOK = True
            End Select

        Loop
        Finally
            FileReader.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Reads the whole file into memory and passes the text to ParseOFX, the same routine that
    ''' "DirectOFX" input uses directly.
    ''' </summary>
    Private Sub OFXFile()
        Dim FileReader As StreamReader

        FileReader = New StreamReader(Path_or_String)
        Dim OFXText As String = FileReader.ReadToEnd
        FileReader.Close()
        ParseOFX(OFXText)

    End Sub

    ''' <summary>
    ''' Parses OFX text in two stages. String splits first pull ORG and FID from the SONRS block and
    ''' ACCTID from BANKACCTFROM, which are used to build FITIDs. A character scan then builds one
    ''' UploadTB row per STMTTRN element.
    ''' </summary>
    Private Sub ParseOFX(ByVal OFXstring As String)
        Dim Trx As DataRow = Nothing

        Dim TOrg, TFID, TDstAcct, TActID, TagCont As String
        Dim Sonrs() As String = Split(OFXstring, "<SONRS>")
        TagCont = ""
        If Sonrs.GetUpperBound(0) >= 1 Then
            ' Math.Max(0, ...) turns a missing end marker (IndexOf returns -1) into an empty value
            ' instead of an exception; the same pattern repeats below. ORG and FID values end at
            ' the next "<", so they work with or without closing tags.
            TagCont = Sonrs(1).Substring(0, Math.Max(0, Sonrs(1).IndexOf("</SONRS>")))
        End If
        Dim Orgstr() As String = Split(TagCont, "<ORG>")
        TOrg = ""
        If Orgstr.GetUpperBound(0) >= 1 Then
            TOrg = Orgstr(1).Substring(0, Math.Max(0, Orgstr(1).IndexOf("<")))
        End If
        Dim Fidstr() As String = Split(TagCont, "<FID>")
        TFID = ""
        If Fidstr.GetUpperBound(0) >= 1 Then
            TFID = Fidstr(1).Substring(0, Math.Max(0, Fidstr(1).IndexOf("<")))
        End If

        Dim ActIDTag() As String = Split(OFXstring, "<BANKACCTFROM>")
        TDstAcct = ""
        If ActIDTag.GetUpperBound(0) >= 1 Then
            TDstAcct = ActIDTag(1).Substring(0, Math.Max(0, ActIDTag(1).IndexOf("</BANKACCTFROM>")))
        End If
        Dim ActNumTAg() As String = Split(TDstAcct, "<ACCTID>")
        TActID = ""
        ' Without an ACCTID inside BANKACCTFROM, the internal account ID is used in its place when
        ' building FITIDs.
        If ActNumTAg.GetUpperBound(0) >= 1 Then
            TActID = ActNumTAg(1).Substring(0, Math.Max(0, ActNumTAg(1).IndexOf("<")))
        Else
            TActID = CStr(ActID)
        End If

        Dim OfxChar As Char

        Dim TagHold, ContHold As String
        TagHold = ""
        ContHold = ""
        Dim lineNum As Integer = 0

        'TRX info needs to be captured
        Dim TrxBegin As Boolean = False
        ' TrxBegin is True from each "<" until the tag name is read. It stays True after one of
        ' the five wanted subtags, so the characters that follow collect into ContHold, and any
        ' other tag turns it off. TagHold names the subtag being collected, and TrxSubTagBegin
        ' stops collection for the rest of a date.
        Dim TrxSubTagBegin As Boolean = False

        Dim ReadingString As New StringReader(OFXstring)
        Do While ReadingString.Peek() >= 0
            ' lineNum counts characters, not lines, so InvalidOFXFile reports a character
            ' position.
            lineNum += 1
            OfxChar = ChrW(ReadingString.Read())

            ' A "<" ends the previous content, so a value is stored whether a closing tag or the
            ' next opening tag follows. Example: in "<TRNAMT>-12.50<NAME>Cafe", the amount -12.50
            ' is stored when "<" of NAME arrives.
            If OfxChar = "<" Then
                If TrxBegin Then
                    Select Case TagHold
                        Case "DTPOSTED"
                            ' DTPOSTED begins with year, month and day digits. Characters 5-6, 7-8
                            ' and 1-4 are rearranged into a #month/day/year# literal before
                            ' parsing, and content shorter than 8 characters is rejected.
                            If ContHold.Length >= 8 Then
                                If IsDate("#" & ContHold.Substring(4, 2) & "/" & ContHold.Substring(6, 2) & "/" & ContHold.Substring(0, 4) & "#") Then
                                    Trx.Item("TDate") = CDate("#" & ContHold.Substring(4, 2) & "/" & ContHold.Substring(6, 2) & "/" & ContHold.Substring(0, 4) & "#")
                                Else
                                    InvalidOFXFile("Date is not in correct format.", lineNum)
                                    Exit Sub
                                End If
                            Else
                                InvalidOFXFile("Date is not in correct format or missing.", lineNum)
                                Exit Sub
                            End If
                        Case "NAME"
                            Trx.Item("TDscr") = ContHold
                            If Trx.Item("TDscr") IsNot System.DBNull.Value Then
                                Trx.Item("TDscr") = Trx.Item("TDscr").ToString.Trim
                            End If
                        Case "TRNAMT"
                            If IsNumeric(ContHold) Then
                                Trx.Item("TAmnt") = CDec(ContHold)
                            Else
                                InvalidOFXFile("Amount must be a numeric value", lineNum)
                                Exit Sub
                            End If
                        Case "CHECKNUM"
                            Trx.Item("TTrck") = ContHold
                            If Trx.Item("TTrck") IsNot System.DBNull.Value Then
                                Trx.Item("TTrck") = Trx.Item("TTrck").ToString.Trim
                                Trx.Item("TTrck") = Trx.Item("TTrck").ToString.TrimStart("0".ToCharArray)
                            End If
                        ' The stored FITID joins ORG, FID, the account number and the last 60
                        ' characters of the bank's FITID, so it reflects the bank and account as
                        ' well. An empty FITID is left DBNull and becomes "" when the transaction
                        ' closes.
                        Case "FITID"
                            ContHold = ContHold.Trim
                            If ContHold.Length > 0 Then
                                If ContHold.Length > 60 Then
                                    ContHold = ContHold.Substring(ContHold.Length - 60)
                                End If
                                Trx.Item("TFITID") = TOrg & TFID & TActID & ContHold
                            End If
                    End Select
                End If
                ' Every "<" clears the collected text and sets TrxBegin, so the tag name that
                ' follows is collected.
                ContHold = ""
                TagHold = ""
                TrxBegin = True
                TrxSubTagBegin = False

            ElseIf OfxChar = ">" Then
                ' ContHold now holds the tag name just read.
                Select Case ContHold
                    Case "DTPOSTED", "NAME", "TRNAMT", "CHECKNUM", "FITID"
                        'subtag ends
                        TagHold = ContHold
                        ContHold = ""
                    ' Each STMTTRN opens a new row; TrxBegin goes False so the text between tags
                    ' is not collected.
                    Case "STMTTRN"
                        'Transaction begins
                        Trx = UploadTB.NewRow
                        TrxBegin = False
                    ' The closing tag applies the same defaults and type rule as the QIF parser
                    ' and adds the row.
                    Case "/STMTTRN"
                        'Transaction ends
                        'add the record
                        If Trx.Item("TFITID") Is System.DBNull.Value Then
                            Trx.Item("TFITID") = ""
                        End If
                        If Trx.Item("TAmnt") Is System.DBNull.Value Then
                            Trx.Item("TAmnt") = 0
                        End If
                        If (ActTp = "Checking" Or ActID = pblCashActID) And Trx.Item("TAmnt") > 0 Then
                            Trx.Item("TType") = "Income"
                        ElseIf (ActTp = "Credit" Or ActID = pblOtherDebtActID) And Trx.Item("TAmnt") > 0 Then
                            Trx.Item("TType") = "TransferIn"
                        Else
                            Trx.Item("TType") = "Expense"
                        End If
                        Trx.Item("TVerf") = False
                        Trx.Item("TSkip") = False
                        UploadTB.Rows.Add(Trx)
                        TrxBegin = False
                    ' /OFX ends the scan even if more text follows it.
                    Case "/OFX"
                        'End of file
                        Exit Do
                    ' Any other tag, including closing tags such as /NAME, stops collection until
                    ' the next "<".
                    Case Else
                        TrxBegin = False
                End Select

            ElseIf (OfxChar = "." Or OfxChar = "[") And TagHold = "DTPOSTED" Then
                'Ignore everything extra in a date, such as time.
                TrxSubTagBegin = True
            Else
                ' Only characters after a wanted subtag are kept, and in a date only those before
                ' a "." or "["; a time and time-zone suffix on DTPOSTED is therefore dropped.
                If TrxBegin And Not TrxSubTagBegin Then
                    ContHold = ContHold & OfxChar
                End If
            End If

        Loop

    End Sub

    ''' <summary>
    ''' Reports a text or QIF parse error with its line number, then closes the form with
    ''' DialogResult Abort so the caller knows the import failed.
    ''' </summary>
    Private Sub InvalidFile(ByVal SpecialMsg As String, ByVal linenum As Integer)
        MsgBox("Error in row number " & linenum & vbLf & SpecialMsg & vbLf & "Check for incorrectly placed tabs or space characters in amount fields.", MsgBoxStyle.Critical, "Invalid file")
        Me.DialogResult = Windows.Forms.DialogResult.Abort
        Me.Close()
    End Sub

    ''' <summary>
    ''' Works like InvalidFile for OFX input, where the reported position is a character count.
    ''' </summary>
    Private Sub InvalidOFXFile(ByVal SpecialMsg As String, ByVal charnum As Integer)
        MsgBox("Error at character number " & charnum & vbLf & SpecialMsg & vbLf & "Check for incorrectly placed < and > characters.", MsgBoxStyle.Critical, "Invalid file")
        Me.DialogResult = Windows.Forms.DialogResult.Abort
        Me.Close()
    End Sub

    ''' <summary>
    ''' Pass one checks every unskipped row and collects all problems before cancelling; pass two
    ''' writes the rows. Nothing is written unless pass one finds no invalid input.
    ''' </summary>
    Private Sub cbtUpload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtUpload.Click

        errorCounter = 0
        Me.Cursor = Cursors.WaitCursor

        prbUplProgress.Value = 0
        ' PerformStep runs once per row in each pass, hence the factor 2. Example: 10 rows with
        ' Step 10 give Maximum 200.
        prbUplProgress.Maximum = UploadTB.Rows.Count * prbUplProgress.Step * 2
        ' PInCaneeded, PInActneeded and PFreeAsked record that a question was asked; NIneeded,
        ' POLimit and PFreeneeded record a Yes. After a Yes, later rows of that kind pass
        ' silently; after a No, each later one is reported as an error without asking again.
        Dim InvalidInput, NIneeded, PInActneeded, PInCaneeded, POLimit, PFreeneeded, PFreeAsked As Boolean
        InvalidInput = False
        NIneeded = False
        POLimit = False
        PInActneeded = False
        PInCaneeded = False
        PFreeneeded = False
        PFreeAsked = False
        Dim T As Integer = 0
        missingDateRecs = ""
        missingDescrRecs = ""
        Dim missingAmntRecs As String = ""
        Dim zeroAmntRecs As String = ""
        Dim missingCatRecs As String = ""
        Dim ML As DataRow
        Dim TIDs, ACIDs, ZAcID As Integer

        ' T is the 1-based record number and counts skipped rows too, so it matches the number
        ' shown in the grid.
        For Each ML In UploadTB.Rows
            T += 1
            If ML.Item("TSkip") = False Then
                ' Skipped rows are neither checked nor posted. For other rows, DBNull tracking and
                ' FITID become "" before posting.
                If ML.Item("TTrck") Is System.DBNull.Value Then
                    ML.Item("TTrck") = ""
                End If
                If ML.Item("TFITID") Is System.DBNull.Value Then
                    ML.Item("TFITID") = ""
                End If
                'Check for invalid data
                If ML.Item("TDate") Is System.DBNull.Value Then
                    If missingDateRecs = "" Then
                        missingDateRecs = T
                    Else
                        missingDateRecs = missingDateRecs & ", " & T
                    End If
                    InvalidInput = True
                End If
                If ML.Item("TDscr") Is System.DBNull.Value Then
                    If missingDescrRecs = "" Then
                        missingDescrRecs = T
                    Else
                        missingDescrRecs = missingDescrRecs & ", " & T
                    End If
                    InvalidInput = True
                ElseIf ML.Item("TDscr") = "" Then
                    If missingDescrRecs = "" Then
                        missingDescrRecs = T
                    Else
                        missingDescrRecs = missingDescrRecs & ", " & T
                    End If
                    InvalidInput = True
                End If
                If ML.Item("TAmnt") Is System.DBNull.Value Then
                    If missingAmntRecs = "" Then
                        missingAmntRecs = T
                    Else
                        missingAmntRecs = missingAmntRecs & ", " & T
                    End If
                    InvalidInput = True
                ElseIf ML.Item("TAmnt") = 0 Then
                    If zeroAmntRecs = "" Then
                        zeroAmntRecs = T
                    Else
                        zeroAmntRecs = zeroAmntRecs & ", " & T
                    End If
                ElseIf ML.Item("TAmnt") < 0 And (ML.Item("TType") = "Income" Or ML.Item("TType") = "TransferIn") And NIneeded = False Then
                    If PInCaneeded = False Then
                        If MsgBox("Are you sure you want to post negative incomes (or negative transfers in)?" & vbLf & vbLf & "For income, this would be an income reversal." & vbLf & "For transfers in, this is the same as transferring to the target account.", MsgBoxStyle.YesNo, "Check negative") = MsgBoxResult.No Then
                            NIneeded = False
                            MsgBox("Negative " & ML.Item("TType") & " in row number " & T, MsgBoxStyle.Critical, "Invalid data")
                            InvalidInput = True
                        Else
                            NIneeded = True
                        End If
                        PInCaneeded = True
                    Else
                        MsgBox("Negative " & ML.Item("TType") & " in row number " & T, MsgBoxStyle.Critical, "Invalid data")
                        InvalidInput = True
                    End If
                ElseIf ML.Item("TAmnt") > 0 And (ML.Item("TType") = "Expense" Or ML.Item("TType") = "TransferOut") And POLimit = False Then
                    If PInActneeded = False Then
                        If MsgBox("Are you sure you want to post positive expenses (or positive transfers out)?" & vbLf & vbLf & "For expenses, a positive value would be a refund." & vbLf & "For transfers out, this is the same as transferring from the target account.", MsgBoxStyle.YesNo, "Check negative") = MsgBoxResult.No Then
                            POLimit = False
                            MsgBox("Positive " & ML.Item("TType") & " in row number " & T, MsgBoxStyle.Critical, "Invalid data")
                            InvalidInput = True
                        Else
                            POLimit = True
                        End If
                        PInActneeded = True
                    Else
                        MsgBox("Positive " & ML.Item("TType") & " in row number " & T, MsgBoxStyle.Critical, "Invalid data")
                        InvalidInput = True
                    End If
                ElseIf ML.Item("TAmnt") < -999999999999 Or ML.Item("TAmnt") > 999999999999 Then
                    MsgBox("Amount in row number " & T & " is too large." & vbLf & "Maximum amount is +/- 999,999,999,999.", MsgBoxStyle.Critical, "Invalid data")
                    InvalidInput = True
                End If
                ' Names become IDs by position: the combo item index minus 1 is the row of the
                ' matching list. Example: items " ", "Food", "Rent" with TCatNm "Rent" give index
                ' 2, so CategoryList(1, 0). This relies on grid row T - 1 showing table row T.
                Select Case ML.Item("TType").ToString
                    Case "Expense"
                        If ML.Item("TCatNm") = " " Then
                            If missingCatRecs = "" Then
                                missingCatRecs = T
                            Else
                                missingCatRecs = missingCatRecs & ", " & T
                            End If
                            InvalidInput = True
                        Else
                            ML.Item("TCatID") = CategoryList(CType(dgvTemplate.Item("colCategory", T - 1), DataGridViewComboBoxCell).Items.IndexOf(ML.Item("TCatNm")) - 1, 0)
                        End If
                        ' The Free category needs confirmation. A debt payment category needs a
                        ' to-account, whose ID is looked up by position the same way.
                        If ML.Item("TCatNm") = FreeCat And PFreeneeded = False Then
                            If PFreeAsked = False Then
                                If MsgBox("Are you sure some of these expenses should not be budgeted?" & vbLf & vbLf & "Anything assigned to the 'Free' Category will be not be budgeted and will reduce Free Assets.", MsgBoxStyle.YesNo, "Check Free") = MsgBoxResult.No Then
                                    PFreeneeded = False
                                    MsgBox("Category is 'Free' in row number " & T, MsgBoxStyle.Critical, "Invalid data")
                                    InvalidInput = True
                                Else
                                    PFreeneeded = True
                                End If
                                PFreeAsked = True
                            Else
                                MsgBox("Category is 'Free' in row number " & T, MsgBoxStyle.Critical, "Invalid data")
                                InvalidInput = True
                            End If
                        ElseIf ML.Item("TCatNm") = DPaymentCat Then
                            If ML.Item("TTActNm") = " " Then
                                MsgBox("Debt payment To Account missing in row number " & T, MsgBoxStyle.Critical, "Invalid data")
                                InvalidInput = True
                            Else
                                ML.Item("TTActID") = AccountList(CType(dgvTemplate.Item("colToAccount", T - 1), DataGridViewComboBoxCell).Items.IndexOf(ML.Item("TTActNm")) - 1, 0)
                            End If
                        End If
                    ' DBNull reimbursement and allocation become 0 so the arithmetic here and in
                    ' posting works. Example: amount 100, reimbursement 30 and allocation 80 leave
                    ' -10 and are rejected.
                    Case "Income"
                        If ML.Item("TRemb") Is System.DBNull.Value Then
                            ML.Item("TRemb") = 0
                        End If
                        If ML.Item("TAllc") Is System.DBNull.Value Then
                            ML.Item("TAllc") = 0
                        End If
                        If (ML.Item("TRemb") <> 0 Or ML.Item("TAllc") <> 0) AndAlso (ML.Item("TAmnt") - ML.Item("TRemb") - ML.Item("TAllc")) < 0 Then
                            MsgBox("Invalid amounts in row number " & T & vbLf & "Income Allocation plus Loan Reimbursement cannot be greater than Transaction Amount", MsgBoxStyle.Critical, "Invalid data")
                            InvalidInput = True
                        End If
                        ' A non-zero allocation needs an income name, which is turned into an ID
                        ' by position in IncomeList.
                        If ML.Item("TAllc") <> 0 Then
                            If ML.Item("TIncNm") = " " Then
                                MsgBox("Income missing in row number " & T & ".  " & vbLf & vbLf & "If no income categories exist, create a generic " & vbLf & "category, such as 'Other Income' for such allocations.", MsgBoxStyle.Critical, "Invalid data")
                                InvalidInput = True
                            Else
                                ML.Item("TIncID") = IncomeList(CType(dgvTemplate.Item("colIncome", T - 1), DataGridViewComboBoxCell).Items.IndexOf(ML.Item("TIncNm")) - 1, 0)
                            End If
                        End If
                    ' Transfers in either direction need the other account.
                    Case "TransferOut", "TransferIn"
                        If ML.Item("TTActNm") = " " Then
                            MsgBox("Transfer Account missing in row number " & T, MsgBoxStyle.Critical, "Invalid data")
                            InvalidInput = True
                        Else
                            ML.Item("TTActID") = AccountList(CType(dgvTemplate.Item("colToAccount", T - 1), DataGridViewComboBoxCell).Items.IndexOf(ML.Item("TTActNm")) - 1, 0)
                        End If
                End Select

            End If

            prbUplProgress.PerformStep()

        Next

        If missingDateRecs.Length > 0 Then
            MsgBox("The date is missing in record numbers: " & vbLf & missingDateRecs & vbLf & vbLf & "You will need to enter a date before completing the import.", MsgBoxStyle.Critical, "Invalid data")
        End If
        If missingDescrRecs.Length > 0 Then
            MsgBox("The description is missing in record numbers: " & vbLf & missingDescrRecs & vbLf & vbLf & "You will need to enter a description before completing the import.", MsgBoxStyle.Critical, "Invalid data")
        End If
        If missingAmntRecs.Length > 0 Then
            MsgBox("The amount is missing in record numbers: " & vbLf & missingAmntRecs & vbLf & vbLf & "You will need to enter an amount before completing the import.", MsgBoxStyle.Critical, "Invalid data")
        End If
        ' One Yes accepts every listed zero amount; No cancels the import.
        If zeroAmntRecs.Length > 0 Then
            If MsgBox("Are you sure the amounts should be $0 in the following record numbers?" & vbLf & zeroAmntRecs, MsgBoxStyle.YesNo, "Check zero values") = MsgBoxResult.No Then
                InvalidInput = True
            End If
        End If
        If missingCatRecs.Length > 0 Then
            MsgBox("The category is missing in record numbers: " & vbLf & missingCatRecs & vbLf & vbLf & "You will need to enter a category before completing the import.", MsgBoxStyle.Critical, "Invalid data")
        End If

        ' All the messages above are shown before cancelling, so the user sees every problem at
        ' once.
        If InvalidInput Then
            MsgBox("import cancelled", MsgBoxStyle.Exclamation, "Invalid data")
            Me.Cursor = Cursors.Default
            prbUplProgress.Value = 0
            Exit Sub
        End If

        ' GetNewID gives the first free ID for each table. The three counters then advance locally
        ' as rows are posted, and every record of one transaction shares the same TIDs.
        TIDs = GetNewID("Transactions")
        ACIDs = GetNewID("Trans_Category")
        ZAcID = GetNewID("Trans_Account")
        For Each ML In UploadTB.Rows
            If ML.Item("TSkip") = False Then
                Select Case ML.Item("TType").ToString
                    ' An expense posts the transaction, this account's line and the category line
                    ' with the amount negated. A loan category adds a receivables line for the
                    ' amount; a debt payment category adds a line on the chosen account with the
                    ' amount negated. Each extra account line takes the next ZAcID.
                    Case "Expense"
                        'post main transaction
                        PostTr(TIDs, ML.Item("TType"), ML.Item("TDate"), ML.Item("TDscr"), ML.Item("TFITID"))
                        'post amount to source account (always positive)
                        PostAc(ZAcID, TIDs, ActID, ML.Item("TAmnt"), ML.Item("TTrck"), ML.Item("TVerf"), 1)
                        'categorize transaction
                        PostCat(ACIDs, TIDs, ML.Item("TCatID"), ML.Item("TAmnt") * -1)
                        'post loan
                        If ML.Item("TCatID") = pblLoanCatID Then
                            ZAcID += 1
                            'post amount to Receivables (always positive)
                            PostAc(ZAcID, TIDs, pblReceivablesActID, ML.Item("TAmnt"), "", False, ACIDs)
                        ElseIf ML.Item("TCatID") = pblDebtPayCatID Then
                            ZAcID += 1
                            PostAc(ZAcID, TIDs, CType(ML.Item("TTActID"), Integer), ML.Item("TAmnt") * -1, "", False, ACIDs)
                        End If

                    ' For income, the category line gets the amount minus reimbursement, the
                    ' reimbursement goes to receivables, and any allocation goes to PostAllotment
                    ' with this transaction's ID. Example: 100 with 30 reimbursed posts 70 to the
                    ' income category and 30 to receivables.
                    Case "Income"
                        'post main transaction
                        PostTr(TIDs, ML.Item("TType"), ML.Item("TDate"), ML.Item("TDscr"), ML.Item("TFITID"))
                        PostAc(ZAcID, TIDs, ActID, ML.Item("TAmnt"), ML.Item("TTrck"), ML.Item("TVerf"), 1)
                        'categorize transaction
                        PostCat(ACIDs, TIDs, pblIncomeCatID, ML.Item("TAmnt") - ML.Item("TRemb")) 'posts payment minus reimbursement
                        If ML.Item("TRemb") <> 0 Then
                            ZAcID += 1
                            'post reimbursement (always positive)
                            PostAc(ZAcID, TIDs, pblReceivablesActID, ML.Item("TRemb"), "", False, ACIDs)
                        End If
                        If ML.Item("TAllc") <> 0 Then
                            PostAllotment(CType(ML.Item("TIncID"), Integer), CDate(ML.Item("TDate")), ML.Item("TAllc"), TIDs)
                        End If

                    ' Transfers post no category line, so ACIDs is stepped back here and the
                    ' shared increment below leaves it unchanged. Both directions are stored with
                    ' the type "Transfer", and the last PostAc argument is 1 for the first line
                    ' and 2 for the second.
                    Case "TransferOut"
                        'post main transaction
                        PostTr(TIDs, "Transfer", ML.Item("TDate"), ML.Item("TDscr"), ML.Item("TFITID"))
                        'post leaving account
                        PostAc(ZAcID, TIDs, ActID, ML.Item("TAmnt"), ML.Item("TTrck"), ML.Item("TVerf"), 1)
                        'post reciving account
                        ZAcID += 1
                        PostAc(ZAcID, TIDs, ML.Item("TTActID"), ML.Item("TAmnt") * -1, "", False, 2)
                        ACIDs -= 1

                    ' For TransferIn, the other account is posted first with the amount negated,
                    ' then this account with the amount unchanged.
                    Case "TransferIn"
                        'post main transaction
                        PostTr(TIDs, "Transfer", ML.Item("TDate"), ML.Item("TDscr"), ML.Item("TFITID"))
                        'post leaving account
                        PostAc(ZAcID, TIDs, ML.Item("TTActID"), ML.Item("TAmnt") * -1, "", False, 1)
                        'post reciving account
                        ZAcID += 1
                        PostAc(ZAcID, TIDs, ActID, ML.Item("TAmnt"), ML.Item("TTrck"), ML.Item("TVerf"), 2)
                        ACIDs -= 1

                End Select
                ' Every posted row moves all three counters on by one.
                TIDs += 1
                ACIDs += 1
                ZAcID += 1
            End If

            prbUplProgress.PerformStep()

        Next

        ' A direct OFX import records today as the account's LastSync instead of showing a
        ' completion message.
        If fileType = "DirectOFX" Then
            Dim cmdLastSync As New OleDbCommand("UPDATE Accounts SET LastSync = @LastSync WHERE Act_ID = @Act_ID", pblConnectionObject)
            cmdLastSync.Parameters.AddWithValue("@LastSync", Today).OleDbType = OleDbType.Date
            cmdLastSync.Parameters.AddWithValue("@Act_ID", ActID).OleDbType = OleDbType.Integer
            pblConnectionObject.Open()
            cmdLastSync.ExecuteNonQuery()
            pblConnectionObject.Close()

        Else
            MsgBox("Import complete", MsgBoxStyle.Information, "Action complete")
        End If

        ' Balances on the main screen are refreshed before the form closes with OK.
        My.Forms.MainScreen.UpdateBalances()

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Private Sub cbtCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbtCancel.Click

        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

    ''' <summary>
    ''' Sets every row's verification to the opposite of the first row's value, so one click ticks
    ''' all rows or clears them all. The button is hidden when no rows exist, so row 0 is always
    ''' present here.
    ''' </summary>
    Private Sub cbtVerify_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbtVerify.Click

        errorCounter = 0

        Dim M As DataRow
        Dim TempVal As Boolean

        If dgvTemplate.Item("colVerification", 0).Value = True Then
            TempVal = False
        Else
            TempVal = True
        End If
        For Each M In UploadTB.Rows
            M.Item("TVerf") = TempVal
        Next
        'Need to update the table control to refresh value box
        dgvTemplate.CurrentCell = dgvTemplate.Item("colDescription", 0)
        dgvTemplate.CurrentCell = dgvTemplate.Item("colVerification", 0)

    End Sub

    ''' <summary>
    ''' Reformats a row after a committed change in its Skip, Type or Category cell. The CurrentCell
    ''' moves at the end of each case make the grid redraw the cells whose bound values changed.
    ''' </summary>
    Private Sub dgvTemplate_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

        If MovingCell Then Exit Sub
        MovingCell = True
        errorCounter = 0
        Dim CurRow As Integer = dgvTemplate.CurrentCell.RowIndex

        Select Case dgvTemplate.CurrentCell.ColumnIndex
            ' Unticking Skip resets every column except the first to white, then TypeCapture greys
            ' the cells that do not apply to the row's type.
            Case colSkip.Index
                If dgvTemplate.CurrentCell.Value = True Then
                    SkipCapture(CurRow)
                Else
                    For r As Integer = 1 To dgvTemplate.ColumnCount - 1
                        dgvTemplate.Item(r, CurRow).Style.BackColor = Color.White
                    Next
                    TypeCapture(CurRow)
                End If
                dgvTemplate.CurrentCell = dgvTemplate.Item("colType", CurRow)
                dgvTemplate.CurrentCell = dgvTemplate.Item("colSkip", CurRow)
            ' A type change can clear or fill the category, to-account and income, so those cells
            ' are visited before returning to the type cell.
            Case colType.Index
                TypeCapture(CurRow)
                SkipCapture(CurRow)
                'Need to update the table control to refresh value box
                dgvTemplate.CurrentCell = dgvTemplate.Item("colCategory", CurRow)
                dgvTemplate.CurrentCell = dgvTemplate.Item("colToAccount", CurRow)
                dgvTemplate.CurrentCell = dgvTemplate.Item("colIncome", CurRow)
                dgvTemplate.CurrentCell = dgvTemplate.Item("colType", CurRow)
            Case colCategory.Index
                CategoryCapture(CurRow)
                SkipCapture(CurRow)
                'Need to update the table control to refresh value box
                dgvTemplate.CurrentCell = dgvTemplate.Item("colToAccount", CurRow)
                dgvTemplate.CurrentCell = dgvTemplate.Item("colCategory", CurRow)
        End Select
        MovingCell = False

    End Sub

    ''' <summary>
    ''' Sets which cells of a row are editable for its type, greys the rest and writes " " into name
    ''' columns that do not apply, so validation ignores them. Blank names that do apply get the
    ''' preferred default. Example: switching a row to Expense fills a blank category with PrefCat,
    ''' then CategoryCapture decides the to-account.
    ''' </summary>
    Private Sub TypeCapture(ByVal CurRow As Integer)
        Select Case dgvTemplate.Item("colType", CurRow).Value
            Case "Income"
                dgvTemplate.Item("colCategory", CurRow).ReadOnly = True
                dgvTemplate.Item("colCategory", CurRow).Style.BackColor = Color.LightGray
                UploadTB.Rows(CurRow).Item("TCatNm") = " "
                dgvTemplate.Item("colReimburse", CurRow).ReadOnly = False
                dgvTemplate.Item("colReimburse", CurRow).Style.BackColor = Color.White
                dgvTemplate.Item("colReimburse", CurRow).Style.ForeColor = Color.Black
                dgvTemplate.Item("colAllocation", CurRow).ReadOnly = False
                dgvTemplate.Item("colAllocation", CurRow).Style.BackColor = Color.White
                dgvTemplate.Item("colAllocation", CurRow).Style.ForeColor = Color.Black
                dgvTemplate.Item("colToAccount", CurRow).ReadOnly = True
                dgvTemplate.Item("colToAccount", CurRow).Style.BackColor = Color.LightGray
                UploadTB.Rows(CurRow).Item("TTActNm") = " "
                ' For Income rows, AllocationCapture enables the income combo only when an
                ' allocation is entered.
                AllocationCapture(CurRow)
            Case "Expense"
                dgvTemplate.Item("colCategory", CurRow).ReadOnly = False
                dgvTemplate.Item("colCategory", CurRow).Style.BackColor = Color.White
                If UploadTB.Rows(CurRow).Item("TCatNm") Is System.DBNull.Value Then
                    UploadTB.Rows(CurRow).Item("TCatNm") = PrefCat
                Else
                    If UploadTB.Rows(CurRow).Item("TCatNm") = " " Then
                        UploadTB.Rows(CurRow).Item("TCatNm") = PrefCat
                    End If
                End If
                CategoryCapture(CurRow)
                dgvTemplate.Item("colReimburse", CurRow).ReadOnly = True
                dgvTemplate.Item("colReimburse", CurRow).Style.BackColor = Color.LightGray
                dgvTemplate.Item("colReimburse", CurRow).Style.ForeColor = Color.LightGray
                dgvTemplate.Item("colAllocation", CurRow).ReadOnly = True
                dgvTemplate.Item("colAllocation", CurRow).Style.BackColor = Color.LightGray
                dgvTemplate.Item("colAllocation", CurRow).Style.ForeColor = Color.LightGray
                dgvTemplate.Item("colIncome", CurRow).ReadOnly = True
                dgvTemplate.Item("colIncome", CurRow).Style.BackColor = Color.LightGray
                UploadTB.Rows(CurRow).Item("TIncNm") = " "
            Case "TransferOut", "TransferIn"
                dgvTemplate.Item("colCategory", CurRow).ReadOnly = True
                dgvTemplate.Item("colCategory", CurRow).Style.BackColor = Color.LightGray
                UploadTB.Rows(CurRow).Item("TCatNm") = " "
                dgvTemplate.Item("colReimburse", CurRow).ReadOnly = True
                dgvTemplate.Item("colReimburse", CurRow).Style.BackColor = Color.LightGray
                dgvTemplate.Item("colReimburse", CurRow).Style.ForeColor = Color.LightGray
                dgvTemplate.Item("colAllocation", CurRow).ReadOnly = True
                dgvTemplate.Item("colAllocation", CurRow).Style.BackColor = Color.LightGray
                dgvTemplate.Item("colAllocation", CurRow).Style.ForeColor = Color.LightGray
                dgvTemplate.Item("colToAccount", CurRow).ReadOnly = False
                dgvTemplate.Item("colToAccount", CurRow).Style.BackColor = Color.White
                If UploadTB.Rows(CurRow).Item("TTActNm") Is System.DBNull.Value Then
                    UploadTB.Rows(CurRow).Item("TTActNm") = PrefAct
                Else
                    If UploadTB.Rows(CurRow).Item("TTActNm") = " " Then
                        UploadTB.Rows(CurRow).Item("TTActNm") = PrefAct
                    End If
                End If
                dgvTemplate.Item("colIncome", CurRow).ReadOnly = True
                dgvTemplate.Item("colIncome", CurRow).Style.BackColor = Color.LightGray
                UploadTB.Rows(CurRow).Item("TIncNm") = " "
        End Select

    End Sub

    ''' <summary>
    ''' Greys every column but the first on a skipped row. It never restores colours, so callers run
    ''' TypeCapture first when Skip is removed.
    ''' </summary>
    Private Sub SkipCapture(ByVal CurRow As Integer)
        If dgvTemplate.Item("colSkip", CurRow).Value = True Then
            For r As Integer = 1 To dgvTemplate.ColumnCount - 1
                dgvTemplate.Item(r, CurRow).Style.BackColor = Color.LightGray
            Next
        End If
    End Sub

    ''' <summary>
    ''' Only the debt payment category uses a to-account, which defaults to the other-debt account
    ''' name; any other category blanks it. TypeCapture calls this for Expense rows, so the choice
    ''' is rechecked whenever the type or category changes.
    ''' </summary>
    Private Sub CategoryCapture(ByVal CurRow As Integer)
        If dgvTemplate.Item("colCategory", CurRow).Value = DPaymentCat Then
            dgvTemplate.Item("colToAccount", CurRow).ReadOnly = False
            dgvTemplate.Item("colToAccount", CurRow).Style.BackColor = Color.White
            If UploadTB.Rows(CurRow).Item("TTActNm") Is System.DBNull.Value Then
                UploadTB.Rows(CurRow).Item("TTActNm") = OtherDAct
            Else
                If UploadTB.Rows(CurRow).Item("TTActNm") = " " Then
                    UploadTB.Rows(CurRow).Item("TTActNm") = OtherDAct
                End If
            End If
        Else
            dgvTemplate.Item("colToAccount", CurRow).ReadOnly = True
            dgvTemplate.Item("colToAccount", CurRow).Style.BackColor = Color.LightGray
            UploadTB.Rows(CurRow).Item("TTActNm") = " "
        End If
    End Sub

    ''' <summary>
    ''' When the user leaves an Income row's allocation cell, the pending edit is committed and the
    ''' income combo reformatted. The handler detaches itself meanwhile, because EndEdit and the
    ''' CurrentCell moves raise CellLeave again.
    ''' </summary>
    Private Sub dgvTemplate_CellLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

        errorCounter = 0
        Dim CurRow As Integer = dgvTemplate.CurrentCell.RowIndex
        Dim CurCol As Integer = dgvTemplate.CurrentCell.ColumnIndex

        If CurCol = colAllocation.Index Then
            If dgvTemplate.Item("colType", CurRow).Value = "Income" Then

                RemoveHandler dgvTemplate.CellLeave, AddressOf dgvTemplate_CellLeave

                ' dgvTemplate_DataError sets cancelAction when EndEdit cannot parse the text, so
                ' the row is not reformatted from a rejected value.
                cancelAction = False

                dgvTemplate.EndEdit()

                If cancelAction = False Then
                    AllocationCapture(CurRow)
                    SkipCapture(CurRow)
                    'Need to update the table control to refresh value box
                    dgvTemplate.CurrentCell = dgvTemplate.Item("colIncome", CurRow)
                    dgvTemplate.CurrentCell = dgvTemplate.Item("colAllocation", CurRow)
                End If

                AddHandler dgvTemplate.CellLeave, AddressOf dgvTemplate_CellLeave

            End If
        End If

    End Sub

    ''' <summary>
    ''' The income combo is editable only for a non-zero allocation, and a blank income name then
    ''' gets PrefInc. A DBNull or zero allocation greys the combo and blanks the income name.
    ''' </summary>
    Private Sub AllocationCapture(ByVal CurRow As Integer)
        If dgvTemplate.Item("colAllocation", CurRow).Value IsNot System.DBNull.Value Then
            If dgvTemplate.Item("colAllocation", CurRow).Value <> 0 Then
                dgvTemplate.Item("colIncome", CurRow).ReadOnly = False
                dgvTemplate.Item("colIncome", CurRow).Style.BackColor = Color.White
                If UploadTB.Rows(CurRow).Item("TIncNm") Is System.DBNull.Value Then
                    UploadTB.Rows(CurRow).Item("TIncNm") = PrefInc
                Else
                    If UploadTB.Rows(CurRow).Item("TIncNm") = " " Then
                        UploadTB.Rows(CurRow).Item("TIncNm") = PrefInc
                    End If
                End If
            Else
                dgvTemplate.Item("colIncome", CurRow).ReadOnly = True
                dgvTemplate.Item("colIncome", CurRow).Style.BackColor = Color.LightGray
                UploadTB.Rows(CurRow).Item("TIncNm") = " "
            End If
        Else
            dgvTemplate.Item("colIncome", CurRow).ReadOnly = True
            dgvTemplate.Item("colIncome", CurRow).Style.BackColor = Color.LightGray
            UploadTB.Rows(CurRow).Item("TIncNm") = " "
        End If
    End Sub

    Private Sub dgvTemplate_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvTemplate.CurrentCellDirtyStateChanged

        errorCounter = 0
        'Needed to make checkboxes and comboboxes set their values immediately after a click occurs
        Select Case dgvTemplate.CurrentCell.ColumnIndex
            ' Only these three columns commit on every change, which makes CellValueChanged fire
            ' while the cell is still current; other columns commit when the cell is left.
            Case colSkip.Index, colType.Index, colCategory.Index
                dgvTemplate.CommitEdit(DataGridViewDataErrorContexts.Commit)
        End Select

    End Sub

    Private Sub dgvTemplate_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgvTemplate.EditingControlShowing

        ' The money columns are edited as plain numbers: under Mono leaving a cell parses its text again even when
        ' nothing was typed, and a currency text such as "($18.60)" does not parse.
        Select Case dgvTemplate.CurrentCell.ColumnIndex
            Case colAmount.Index, colReimburse.Index, colAllocation.Index
                e.Control.Text = dgvTemplate.CurrentCell.Value.ToString
        End Select

    End Sub

    ''' <summary>
    ''' Shows one message per burst of parse errors, chosen by column. It always sets cancelAction,
    ''' so dgvTemplate_CellLeave can skip reformatting after a rejected edit.
    ''' </summary>
    Private Sub dgvTemplate_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles dgvTemplate.DataError

        If errorCounter = 0 Then
            Select Case dgvTemplate.CurrentCell.ColumnIndex
                Case colDate.Index
                    MsgBox("You must enter a valid date." & vbLf & "The simplest format is M/D/YY.", MsgBoxStyle.Exclamation, "Invalid entry")
                Case colAmount.Index, colReimburse.Index, colAllocation.Index
                    MsgBox("You must enter a numeric value." & vbLf & "If you want to remove a value, enter 0.", MsgBoxStyle.Exclamation, "Invalid entry")
            End Select
        End If
        cancelAction = True
        errorCounter += 1

    End Sub

End Class
