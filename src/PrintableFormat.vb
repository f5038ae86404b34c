' Renders one of three reports into a 300 dpi bitmap shown in the pcbPrintout picture box, then
' prints that bitmap: a weekly category status sheet beside an empty transaction grid, a budget
' manager table, or an expense-history pie chart. The Load handler picks the report from DocType.
' BudMgr and History work on SavedDataSet, a copy of the passed dataset, while TransLog pulls its
' figures from CategoryTable and BudgetedUndistributed. Each drawing routine sets pcbBmp, the
' landscape setting and the margins that PrintDoc_PrintPage later uses to slice pcbBmp into
' page-high strips, with PageNum tracking the strip. BudMgr and History also add a toolbar button
' whose click handler rebuilds the same table as tab-separated clipboard text from fields they
' leave behind.
#Region " Imports "

Imports TelleVia.PublicVariables
Imports TelleVia.PublicRoutines

#End Region

''' <summary>
''' The Load handler must run before printing or copying, since it fills pcbBmp and the shared
''' fields that the other handlers read.
''' </summary>
Public Class PrintableFormat
    ' General Conventions:
    ' Printing Inputs:
    ' DocType string is a code to define the type(s) of information to print.
    ' DatafP variable is a complete dataset with data tables for possibly multiple formats.
    ' Printing Outputs:
    ' pcbBmp contains the image of the document.  pcbPrintout represents a viewport of pcbBmp.
    ' PageNum is used to create pages for printing when document if larger than one page.  It's used as a pointer.
    ' Margins for printing.
    Dim DocType As String, DataforPrint As DataSet
    ''' <summary>
    ''' pcbBmp holds the whole report at 300 pixels per inch, and is taller than one page when
    ''' needed; the four margins are set by whichever drawing routine ran and are read in
    ''' PrintDoc_PrintPage.
    ''' </summary>
    Dim pcbBmp As Bitmap, PageNum As Integer, LMarg As Integer, RMarg As Integer, TMarg As Integer, BMarg As Integer
    ' Tooltips or titles for buttons and other controls.
    Dim Tips As New ToolTip
    ''' <summary>
    ''' BudMgr sets these titles and cbtBudCopy_Click reuses them, so the clipboard header matches
    ''' the printed headings; the income list keeps empty entries where income rows have no value.
    ''' </summary>
    Dim ExpTitles As String(), IncTitles As String()
    ''' <summary>
    ''' The Load handler copies the passed dataset here for BudMgr and History; their copy buttons
    ''' read it after drawing is done, so it must outlive the Load call.
    ''' </summary>
    Dim SavedDataSet As DataSet
    ''' <summary>
    ''' History sets this to the CatTot default view sorted by descending total; cbtHistCopy_Click
    ''' walks it so the clipboard rows come in the same order as the printed legend.
    ''' </summary>
    Dim SortedView As DataView
    ''' <summary>
    ''' Only stores the inputs; nothing is drawn until Load, so the bitmaps are sized from
    ''' pcbPrintout as it is laid out at that point.
    ''' </summary>
    Public Sub New(ByVal DType As String, ByVal DatafP As DataSet)
        InitializeComponent()
        DocType = DType ' A code to determine specifically what to print.
        DataforPrint = DatafP ' The physical data to be printed.
    End Sub

#Region " Print Functions "
    ''' <summary>
    ''' Dispatches on DocType; a code other than the three listed draws nothing and leaves pcbBmp
    ''' unset.
    ''' </summary>
    Private Sub PrintableFormat_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Initialize the tooltips.
        Tips.AutomaticDelay = 400 ' Set to .4 seconds
        Tips.AutoPopDelay = 10000 ' Set to 10 seconds
        ' Call the mother function to create the print preview image.
        Select Case DocType
            Case "TransLog"
                TransLog()
            Case "BudManager"
                ' The copy is taken before drawing, so later changes to the caller's dataset do
                ' not alter what the copy button puts on the clipboard.
                SavedDataSet = DataforPrint.Copy()
                BudMgr()
            Case "History"
                SavedDataSet = DataforPrint.Copy()
                History()
        End Select
    End Sub

    ''' <summary>
    ''' Draws the week's category balances on the left and an empty 34-row transaction grid on the
    ''' right; both share the top margin and row height, so their lines align.
    ''' </summary>
    Public Sub TransLog()
        ' Page dimensions
        Dim PgW As Integer = pcbPrintout.Width * 300 / 96       ' Page width at 300 dpi.
        Dim PgH As Integer = pcbPrintout.Height * 300 / 96      ' Page height at 300 dpi.
        'Initialize variables used for dimensions and positions
        Dim gLMargin As Integer = 15
        Dim gIndent As Integer = 6
        Dim gCol1Width As Integer = 468   ' 1.56 inches at 300 dpi
        Dim gCol2Width As Integer = 234   ' 0.78 inches at 300 dpi
        ' Grid coordinates
        Dim gTabLMargin As Integer = 766
        Dim gTMargin As Integer = 125
        Dim gRMargin As Integer = PgW - gLMargin
        Dim gBMargin As Integer = PgH - gLMargin
        Dim CatCols As Integer = 34
        ' Splits the page between the top and bottom margins into 34 rows; with PgH 2550 the
        ' bottom margin is 2535 and each row is (2535 - 125) / 34, about 70.9 pixels. The category
        ' list uses the same height, so each of its rows lines up with a grid row.
        Dim RowHeight As Single = (gBMargin - gTMargin) / CatCols

        'Fonts and Pens
        Dim ShotFont, PrntFont, PrnTitleFont As Font
        Dim myBrush As SolidBrush
        Dim PageFrame, RowCol, LinePen As Pen
        PrnTitleFont = New Font("Arial", 14, FontStyle.Underline)
        PrntFont = New Font("Arial", 9)
        ShotFont = New Font("Arial", 9, FontStyle.Bold)
        myBrush = New SolidBrush(Color.Black)
        PageFrame = New Pen(Color.Black, 6)
        RowCol = New Pen(Color.Black, 3)
        'Stringformat for printing Cells
        Dim SnglCellStrFmt As New StringFormat(StringFormatFlags.NoWrap)
        SnglCellStrFmt.LineAlignment = StringAlignment.Center
        Dim SnglCellStrAln As New StringFormat(StringFormatFlags.NoWrap)
        SnglCellStrAln.Alignment = StringAlignment.Far
        SnglCellStrAln.LineAlignment = StringAlignment.Center
        Dim SnglCellCtr As New StringFormat(StringFormatFlags.NoWrap)
        SnglCellCtr.Alignment = StringAlignment.Center
        SnglCellCtr.LineAlignment = StringAlignment.Center

        ' Get the category table.
        Dim CatTab As DataTable = CategoryTable("Expense")

        ' Grows the bitmap below the page only when the category list needs it. The heading, N
        ' categories, the income row and one spare row take gTMargin + (N + 3) * RowHeight, so 30
        ' categories at 70.9 need about 2464 and the page height of 2550 is kept.
        pcbBmp = New Bitmap(PgW, System.Math.Max(PgH, CInt(gTMargin + (CatTab.Rows.Count + 3) * RowHeight)))
        pcbBmp.SetResolution(300, 300)
        Dim gStrip As Graphics = Graphics.FromImage(pcbBmp)
        ' With Monday as the first day, Weekday gives 1 for Monday, so AddDays(1 - w) lands on
        ' this week's Monday and AddDays(7 - w) on its Sunday; on a Wednesday w is 3, giving -2
        ' and +4 days.
        gStrip.DrawString("Budget Status - for week of " & _
                          Format(Today.AddDays(1 - Weekday(Today, FirstDayOfWeek.Monday)), "MMMM dd, yyyy") & _
                          " through " & Format(Today.AddDays(7 - _
                          Weekday(Today, FirstDayOfWeek.Monday)), "MMMM dd, yyyy") & _
                          " -- " & pblVersionName, PrnTitleFont, myBrush, gLMargin, gLMargin)
        Dim i As Integer, r As RectangleF
        i = 0 ' Top Left corner of RowCol chart
        r = New RectangleF(gLMargin, gTMargin + i * RowHeight, gCol1Width, RowHeight)
        gStrip.DrawString("Category", ShotFont, myBrush, r, SnglCellCtr)
        r = New RectangleF(gLMargin + gCol1Width, gTMargin + i * RowHeight, gCol2Width, RowHeight)
        gStrip.DrawString("Available", ShotFont, myBrush, r, SnglCellCtr)
        gStrip.DrawLine(RowCol, gLMargin, gTMargin + i * RowHeight, gLMargin + gCol1Width + gCol2Width, gTMargin + i * RowHeight)
        ' Row i of the list shows category i - 1, since row 0 holds the headings; the line drawn
        ' at each row's top separates it from the row above.
        For i = 1 To CatTab.Rows.Count
            r = New RectangleF(gLMargin + gIndent, gTMargin + i * RowHeight, gCol1Width - gIndent, RowHeight)
            gStrip.DrawString(CatTab.Rows(i - 1).Item("Name") & " (" & _
                Format(CatTab.Rows(i - 1).Item("Alloc"), "$#,##0.##") & "/" & _
                CatTab.Rows(i - 1).Item("Period") & ")", PrntFont, myBrush, r, SnglCellStrFmt)
            r = New RectangleF(gLMargin + gCol1Width, gTMargin + i * RowHeight, gCol2Width, RowHeight)
            gStrip.DrawString(Format(CatTab.Rows(i - 1).Item("Bal"), "n"), PrntFont, myBrush, r, SnglCellStrAln)
            gStrip.DrawLine(RowCol, gLMargin, gTMargin + i * RowHeight, gLMargin + gCol1Width + gCol2Width, gTMargin + i * RowHeight)
        Next
        ' After the loop i equals the category count plus one, so the income row sits directly
        ' below the last category.
        r = New RectangleF(gLMargin + gIndent, gTMargin + i * RowHeight, gCol1Width - gIndent, RowHeight)
        gStrip.DrawString("Unbudgeted Income", ShotFont, myBrush, r, SnglCellStrFmt)
        Dim TotVar(1) As Object
        ' The connection is opened only around this one call; TotVar takes whatever array the call
        ' returns, and the shown figure is its first element minus its second.
        pblConnectionObject.Open()
        TotVar = BudgetedUndistributed()
        pblConnectionObject.Close()
        r = New RectangleF(gLMargin + gCol1Width, gTMargin + i * RowHeight, gCol2Width, RowHeight)
        gStrip.DrawString(Format(CDec(TotVar(0)) - CDec(TotVar(1)), "n"), ShotFont, myBrush, r, SnglCellStrAln)
        gStrip.DrawLine(RowCol, gLMargin, gTMargin + i * RowHeight, gLMargin + gCol1Width + gCol2Width, gTMargin + i * RowHeight)
        ' Moves to the bottom edge of the income row, so the closing line and the three vertical
        ' lines stop there.
        i += 1
        gStrip.DrawLine(RowCol, gLMargin, gTMargin + i * RowHeight, gLMargin + gCol1Width + gCol2Width, gTMargin + i * RowHeight)
        gStrip.DrawLine(RowCol, gLMargin, gTMargin, gLMargin, gTMargin + i * RowHeight)
        gStrip.DrawLine(RowCol, gLMargin + gCol1Width, gTMargin, gLMargin + gCol1Width, gTMargin + i * RowHeight)
        gStrip.DrawLine(RowCol, gLMargin + gCol1Width + gCol2Width, gTMargin, gLMargin + gCol1Width + gCol2Width, gTMargin + i * RowHeight)

        ' Row lines of the transaction table
        For i = 0 To CatCols
            If i <= 1 Then
                ' The heading lines are heavier.
                LinePen = PageFrame
            Else
                LinePen = RowCol
            End If
            gStrip.DrawLine(LinePen, gTabLMargin, gTMargin + i * RowHeight, gRMargin, gTMargin + i * RowHeight)
        Next
        ' Seven x positions bound six columns, from the grid's left edge to the right margin; the
        ' heading loop reads entry i + 1, so this array must stay one longer than gColHeads.
        Dim gTabColCorners As Single() = {gTabLMargin, 1015, 1843, 2093, 2428, 2609, gRMargin}
        'Vertical Lines
        For i = 0 To gTabColCorners.GetUpperBound(0)
            gStrip.DrawLine(RowCol, gTabColCorners(i), gTMargin, gTabColCorners(i), gBMargin)
        Next

        ' Finally, print the column headings
        Dim gColHeads As String() = {"Date", "Description", "Amount", "Account", "Track", "Category"}
        For i = 0 To gColHeads.GetUpperBound(0)
            r = New RectangleF(gTabColCorners(i), gTMargin, gTabColCorners(i + 1) - gTabColCorners(i), RowHeight)
            gStrip.DrawString(gColHeads(i), ShotFont, myBrush, r, SnglCellCtr)
        Next
        'Transfer to the PictureBox
        pcbPrintout.Height = System.Math.Max(pcbPrintout.Height, CInt((gTMargin + (CatTab.Rows.Count + 3) * RowHeight) * 96 / 300))
        pcbPrintout.Image = pcbBmp
        gStrip.Dispose() : myBrush.Dispose() : PageFrame.Dispose() : RowCol.Dispose()
        PrnTitleFont.Dispose() : PrntFont.Dispose() : ShotFont.Dispose()
        ' PrintDoc_PrintPage reads these values: TMarg and BMarg shrink the strip height per page,
        ' and LMarg and TMarg place each strip on the page.
        PrintDoc.DefaultPageSettings.Landscape = True
        LMarg = 58 ' .4 inches
        RMarg = 70
        TMarg = 40
        BMarg = 80
    End Sub

    ''' <summary>
    ''' Adds a Copy button, then draws the budget manager in bands separated by heavy lines: expense
    ''' headings, one row per ExpTB row, the expense total, income headings, one row per IncTB row
    ''' and two summary rows.
    ''' </summary>
    Public Sub BudMgr()
        Dim Btn As New System.Windows.Forms.Button
        Btn.BackColor = System.Drawing.SystemColors.Control
        Btn.Cursor = System.Windows.Forms.Cursors.Hand
        Btn.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Btn.Location = New System.Drawing.Point(285, 5)
        Btn.Size = New System.Drawing.Size(96, 24)
        Btn.TabIndex = 2
        Btn.Text = "Copy"
        Tips.SetToolTip(Btn, "Copy data to Clipboard for use in another program like Excel or Notepad")
        pnlToolbar.Controls.Add(Btn)
        ' The handler is attached here, so only a budget manager printout offers this button.
        AddHandler Btn.Click, AddressOf cbtBudCopy_Click
        ' Page dimensions
        Text = "Printable Budget Manager"
        Dim PgW As Integer = pcbPrintout.Width * 300 / 96       ' Page width at 300 dpi.
        Dim PgH As Integer = pcbPrintout.Height * 300 / 96      ' Page height at 300 dpi.
        Dim gLMargin As Integer = 15 ' These are the edge margins
        Dim gTMargin As Integer = 15
        ' Initialize variables used for dimensions and positions
        Dim gCol(), gCatCol() As Integer
        ' gRow is the running y position of the top of the current band; each band adds its height
        ' to it.
        Dim gRow As Integer
        Dim gRMargin, gBMargin As Integer
        Dim gRowHeight, gCatColWidth, gCatRowHeight As Integer
        ' Grid Coordinates
        gRowHeight = 150
        gRMargin = PgW - gLMargin
        gBMargin = PgH - gTMargin
        ' gCatColWidth is used as the height of every data and total row, 70 pixels;
        ' gCatRowHeight, 105, is the height of the heading bands.
        gCatColWidth = 70
        gCatRowHeight = 105

        Dim PrnTitleFont, PrntFont, ShotFont As Font
        Dim myBrush As SolidBrush
        Dim PageFrame, RowCol As Pen
        PrnTitleFont = New Font("Arial", 14, FontStyle.Underline)
        PrntFont = New Font("Arial", 9)
        ShotFont = New Font("Arial", 9, FontStyle.Bold)
        myBrush = New SolidBrush(Color.Black)
        PageFrame = New Pen(Color.Black, 6)
        RowCol = New Pen(Color.Black, 3)
        'Stringformat for printing Cells
        Dim SnglCellStrSt As New StringFormat(StringFormatFlags.NoWrap)
        SnglCellStrSt.Alignment = StringAlignment.Near
        SnglCellStrSt.LineAlignment = StringAlignment.Center
        ' The right-aligned, centered and bottom-aligned formats leave wrapping on, so long
        ' headings wrap inside their band, while names drawn with SnglCellStrSt stay on one line.
        Dim SnglCellAlnt As New StringFormat()
        SnglCellAlnt.Alignment = StringAlignment.Far
        SnglCellAlnt.LineAlignment = StringAlignment.Center
        Dim SnglCellCtr As New StringFormat()
        SnglCellCtr.Alignment = StringAlignment.Center
        SnglCellCtr.LineAlignment = StringAlignment.Center
        Dim SnglCellBtm As New StringFormat()
        SnglCellBtm.Alignment = StringAlignment.Center
        SnglCellBtm.LineAlignment = StringAlignment.Far

        ' The height counts the title band, two heading bands and E + I + 4 rows, while the
        ' drawing itself uses E + I + 3. With 10 expense and 3 income rows, the last line falls at
        ' 150 + 210 + 16 * 70 = 1480, and the bitmap is 1550 if that is taller than the page.
        pcbBmp = New Bitmap(PgW, System.Math.Max(PgH, gRowHeight + gCatRowHeight * 2 + _
            (SavedDataSet.Tables("ExpTB").Rows.Count + SavedDataSet.Tables("IncTB").Rows.Count + 3 + 1) * gCatColWidth))
        pcbBmp.SetResolution(300, 300)
        Dim gStrip As Graphics = Graphics.FromImage(pcbBmp)
        gStrip.DrawString("Budget Manager - " & pblVersionName & "    (" & _
            Format(Today(), "MMMM dd, yyyy") & ")", PrnTitleFont, myBrush, gLMargin, gTMargin)
        'Initialize general column coordinates
        gCol = {gLMargin, 780, 1100, 1450, 1850, 2250, 2600, gRMargin}
        'Initialize coordinates for expense and income column coordinates.
        'Note:  must begin at arbitrary given value for top row.
        gCatCol = {gLMargin, 600, 850, 1100, 1200, 1450, 1500, 1850, _
            1900, 2250, 2250, 2600, 2650, gRMargin}
        ExpTitles = {"Category", "Expense Adjustment", "Allocation Adjustment", _
            "Currently Available", "Periodical Allotment", _
            "Periodicity", "Weekly Allotment"}
        IncTitles = {"Income", "", "Manual Allotment", "", "Periodical Allotment", _
            "Periodicity", "Weekly Allotment"}
        ' Draw Row Lines
        gStrip.DrawLine(PageFrame, gLMargin, gRowHeight, gRMargin, gRowHeight)
        Dim r As RectangleF, c As Integer
        ' Print expense column heads
        For c = 0 To 6
            r = New RectangleF(gCatCol(c * 2), gRowHeight, (gCatCol(c * 2 + 1) - gCatCol(c * 2)), gCatRowHeight)
            gStrip.DrawString(ExpTitles(c), ShotFont, myBrush, r, SnglCellBtm)
        Next
        gRow = gRowHeight + gCatRowHeight
        gStrip.DrawLine(PageFrame, gLMargin, gRow, gRMargin, gRow)
        Dim dr As DataRow
        ' Print expense table rows
        With SavedDataSet.Tables("ExpTB")
            ' Row c of the table is drawn at gRow + 70 * c, and a light line closes its bottom
            ' edge; with no rows the loop body never runs and c stays 0.
            For c = 0 To .Rows.Count - 1
                r = New RectangleF(gCol(0), gRow + gCatColWidth * c, (gCol(1) - gCol(0)), gCatColWidth)
                gStrip.DrawString(CType(.Rows(c).Item("Nm"), String), PrntFont, myBrush, r, SnglCellStrSt)
                r = New RectangleF(gCol(1), gRow + gCatColWidth * c, (gCol(2) - gCol(1)), gCatColWidth)
                gStrip.DrawString(Format(.Rows(c).Item("ExpAdj"), "n"), PrntFont, myBrush, r, SnglCellAlnt)
                r = New RectangleF(gCol(2), gRow + gCatColWidth * c, (gCol(3) - gCol(2)), gCatColWidth)
                gStrip.DrawString(Format(.Rows(c).Item("AvlAdj"), "n"), PrntFont, myBrush, r, SnglCellAlnt)
                r = New RectangleF(gCol(3), gRow + gCatColWidth * c, (gCol(4) - gCol(3)), gCatColWidth)
                gStrip.DrawString(Format(.Rows(c).Item("CurAvl"), "n"), PrntFont, myBrush, r, SnglCellAlnt)
                r = New RectangleF(gCol(4), gRow + gCatColWidth * c, (gCol(5) - gCol(4)), gCatColWidth)
                gStrip.DrawString(Format(.Rows(c).Item("Allot"), "n"), PrntFont, myBrush, r, SnglCellAlnt)
                r = New RectangleF(gCol(5), gRow + gCatColWidth * c, (gCol(6) - gCol(5)), gCatColWidth)
                gStrip.DrawString(CType(.Rows(c).Item("Period"), String), PrntFont, myBrush, r, SnglCellCtr)
                r = New RectangleF(gCol(6), gRow + gCatColWidth * c, (gCol(7) - gCol(6)), gCatColWidth)
                gStrip.DrawString(Format(.Rows(c).Item("Weekly"), "n"), PrntFont, myBrush, r, SnglCellAlnt)
                gStrip.DrawLine(RowCol, gLMargin, gRow + gCatColWidth * (c + 1), gRMargin, gRow + gCatColWidth * (c + 1))
            Next
        End With

        ' Print expense total
        gRow = gRow + gCatColWidth * c
        gStrip.DrawLine(PageFrame, gLMargin, gRow, gRMargin, gRow)
        ' The first TotTB row is read by position, columns 1 through 7, so its column order must
        ' follow the expense columns; column 0 is never printed.
        dr = SavedDataSet.Tables("TotTB").Rows(0)
        For c = 0 To 6
            r = New RectangleF(gCol(c), gRow, gCol(c + 1) - gCol(c), gCatColWidth)
            ' The name is left-aligned, Period is centered, and the five amounts are right-aligned
            ' as in the rows above.
            Select Case c
                Case 0
                    gStrip.DrawString(CType(dr.Item(c + 1), String), ShotFont, myBrush, r, SnglCellStrSt)
                Case 1, 2, 3, 4, 6
                    gStrip.DrawString(Format(dr.Item(c + 1), "n"), ShotFont, myBrush, r, SnglCellAlnt)
                Case 5
                    gStrip.DrawString(CType(dr.Item(c + 1), String), ShotFont, myBrush, r, SnglCellCtr)
            End Select
        Next
        dr = Nothing
        ' Print income column headings
        gRow = gRow + gCatColWidth
        gStrip.DrawLine(PageFrame, gLMargin, gRow, gRMargin, gRow)
        For c = 0 To 6 ' for all column headings
            r = New RectangleF(gCatCol(c * 2), gRow, (gCatCol(c * 2 + 1) - gCatCol(c * 2)), gCatRowHeight)
            gStrip.DrawString(IncTitles(c), ShotFont, myBrush, r, SnglCellBtm) ' print column head
        Next
        ' INCOME: Print table items and data.
        ' Initialize row coordinates
        gRow = gRow + gCatRowHeight
        gStrip.DrawLine(PageFrame, gLMargin, gRow, gRMargin, gRow)
        ' Print income table contents.
        With SavedDataSet.Tables("IncTB")
            ' Income rows fill only columns 0, 2, 4, 5 and 6, leaving columns 1 and 3 blank under
            ' the empty IncTitles entries.
            For c = 0 To .Rows.Count - 1
                r = New RectangleF(gCol(0), gRow + gCatColWidth * c, (gCol(1) - gCol(0)), gCatColWidth)
                gStrip.DrawString(CType(.Rows(c).Item("Nm"), String), PrntFont, myBrush, r, SnglCellStrSt)
                r = New RectangleF(gCol(2), gRow + gCatColWidth * c, (gCol(3) - gCol(2)), gCatColWidth)
                gStrip.DrawString(Format(.Rows(c).Item("AllAdj"), "n"), PrntFont, myBrush, r, SnglCellAlnt)
                r = New RectangleF(gCol(4), gRow + gCatColWidth * c, (gCol(5) - gCol(4)), gCatColWidth)
                gStrip.DrawString(Format(.Rows(c).Item("Allot"), "n"), PrntFont, myBrush, r, SnglCellAlnt)
                r = New RectangleF(gCol(5), gRow + gCatColWidth * c, (gCol(6) - gCol(5)), gCatColWidth)
                gStrip.DrawString(CType(.Rows(c).Item("Period"), String), PrntFont, myBrush, r, SnglCellCtr)
                r = New RectangleF(gCol(6), gRow + gCatColWidth * c, (gCol(7) - gCol(6)), gCatColWidth)
                gStrip.DrawString(Format(.Rows(c).Item("Weekly"), "n"), PrntFont, myBrush, r, SnglCellAlnt)
                gStrip.DrawLine(RowCol, gLMargin, gRow + gCatColWidth * (c + 1), gRMargin, gRow + gCatColWidth * (c + 1))
            Next
        End With

        ' Print manual income and weekly income for budgeted and non-budgeted transactions.
        gRow = gRow + gCatColWidth * c
        gStrip.DrawLine(PageFrame, gLMargin, gRow, gRMargin, gRow)
        ' The second TotTB row fills the same columns as an income row, taking AvlAdj where the
        ' income rows show AllAdj.
        dr = SavedDataSet.Tables("TotTB").Rows(1)
        r = New RectangleF(gCol(0), gRow, gCol(1) - gCol(0), gCatColWidth)
        gStrip.DrawString(CType(dr.Item("Nm"), String), ShotFont, myBrush, r, SnglCellStrSt)
        r = New RectangleF(gCol(2), gRow, gCol(3) - gCol(2), gCatColWidth)
        gStrip.DrawString(Format(dr.Item("AvlAdj"), "n"), ShotFont, myBrush, r, SnglCellAlnt)
        r = New RectangleF(gCol(4), gRow, gCol(5) - gCol(4), gCatColWidth)
        gStrip.DrawString(Format(dr.Item("Allot"), "n"), ShotFont, myBrush, r, SnglCellAlnt)
        r = New RectangleF(gCol(5), gRow, gCol(6) - gCol(5), gCatColWidth)
        gStrip.DrawString(CType(dr.Item("Period"), String), ShotFont, myBrush, r, SnglCellCtr)
        r = New RectangleF(gCol(6), gRow, gCol(7) - gCol(6), gCatColWidth)
        gStrip.DrawString(Format(dr.Item("Weekly"), "n"), ShotFont, myBrush, r, SnglCellAlnt)
        dr = Nothing
        ' Print income total and weekly available and ready to budget.
        gRow = gRow + gCatColWidth
        gStrip.DrawLine(PageFrame, gLMargin, gRow, gRMargin, gRow)
        ' The third TotTB row puts CurAvl in column 3 and leaves columns 1 and 2 empty.
        dr = SavedDataSet.Tables("TotTB").Rows(2)
        r = New RectangleF(gCol(0), gRow, gCol(1) - gCol(0), gCatColWidth)
        gStrip.DrawString(CType(dr.Item("Nm"), String), ShotFont, myBrush, r, SnglCellStrSt)
        r = New RectangleF(gCol(3), gRow, gCol(4) - gCol(3), gCatColWidth)
        gStrip.DrawString(Format(dr.Item("CurAvl"), "n"), ShotFont, myBrush, r, SnglCellAlnt)
        r = New RectangleF(gCol(4), gRow, gCol(5) - gCol(4), gCatColWidth)
        gStrip.DrawString(Format(dr.Item("Allot"), "n"), ShotFont, myBrush, r, SnglCellAlnt)
        r = New RectangleF(gCol(5), gRow, gCol(6) - gCol(5), gCatColWidth)
        gStrip.DrawString(CType(dr.Item("Period"), String), ShotFont, myBrush, r, SnglCellCtr)
        r = New RectangleF(gCol(6), gRow, gCol(7) - gCol(6), gCatColWidth)
        gStrip.DrawString(Format(dr.Item("Weekly"), "n"), ShotFont, myBrush, r, SnglCellAlnt)
        dr = Nothing

        ' Closes the last band; gRow now marks the bottom line of the report.
        gRow = gRow + gCatColWidth
        gStrip.DrawLine(PageFrame, gLMargin, gRow, gRMargin, gRow)

        ' Adds one spare row below that line and converts to 96 per inch; the box never shrinks.
        pcbPrintout.Height = Math.Max(CDbl(pcbPrintout.Height), (gRow + gCatColWidth) * 96 / 300)
        pcbPrintout.Image = pcbBmp
        gStrip.Dispose() : myBrush.Dispose() : PageFrame.Dispose() : RowCol.Dispose()
        PrnTitleFont.Dispose() : PrntFont.Dispose() : ShotFont.Dispose()
        PrintDoc.DefaultPageSettings.Landscape = True
        LMarg = 58 ' .4 inches
        RMarg = 70
        TMarg = 50
        BMarg = 80
    End Sub

    ''' <summary>
    ''' Adds a Copy Table button, then draws a pie chart of CatTot totals on the left and, to its
    ''' right, a legend of colored swatches, names and currency totals; both follow descending order
    ''' of Tot.
    ''' </summary>
    Public Sub History()
        Dim Btn As New System.Windows.Forms.Button()
        Btn.BackColor = System.Drawing.SystemColors.Control
        Btn.Cursor = System.Windows.Forms.Cursors.Hand
        Btn.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Btn.Location = New System.Drawing.Point(285, 5)
        Btn.Size = New System.Drawing.Size(96, 24)
        Btn.TabIndex = 2
        Btn.Text = "Copy Table"
        Tips.SetToolTip(Btn, "Copy table data to Clipboard for use in another program like Excel or Notepad")
        pnlToolbar.Controls.Add(Btn)
        AddHandler Btn.Click, AddressOf cbtHistCopy_Click
        Text = "Printable History Analysis"
        Dim PgW As Integer = pcbPrintout.Width * 300 / 96       ' Page width at 300 dpi.
        Dim PgH As Integer = pcbPrintout.Height * 300 / 96      ' Page height at 300 dpi.
        Dim PrnTitleFont, PrntFont, ShotFont As Font
        Dim myBrush As SolidBrush
        Dim PageFrame, RowCol As Pen
        PrnTitleFont = New Font("Arial", 14, FontStyle.Underline)
        PrntFont = New Font("Arial", 9)
        ShotFont = New Font("Arial", 9, FontStyle.Bold)
        myBrush = New SolidBrush(Color.Black)
        PageFrame = New Pen(Color.Black, 6)
        RowCol = New Pen(Color.Black, 3)
        ' Initialize the string formats
        Dim SnglCellStrFmt As New StringFormat(StringFormatFlags.NoWrap)
        SnglCellStrFmt.LineAlignment = StringAlignment.Center
        Dim SnglCellStrAln As New StringFormat(StringFormatFlags.NoWrap)
        SnglCellStrAln.Alignment = StringAlignment.Far
        SnglCellStrAln.LineAlignment = StringAlignment.Center
        Dim IdealHeight, IdealWidth As Single
        Dim ColWidth As Single, RowHeight As Single
        ColWidth = 2200!
        RowHeight = 50!
        ' Centers the legend vertically on the page: half the page height less half the legend
        ' height, never below 10. With PgH 2550 and 20 categories this is 1275 - 500 = 775.
        IdealHeight = Math.Max(10, (PgH / 2) - (RowHeight * SavedDataSet.Tables("CatTot").Rows.Count / 2))
        IdealWidth = 400!
        Dim Tab1RowHeight As Single = 300
        Dim Tab1ColWidth As Single = 100
        Dim Cht1Left As Single = 150
        Dim Cht1Top As Single = 300
        Dim Cht1Width As Single = 1800
        Dim Cht1Height As Single = 1800
        ' The pie fills an 1800-pixel square with its corner at (150, 300), left of the legend
        ' swatches that start at x 2100.
        Dim PteCoord As New Rectangle(Cht1Left, Cht1Top, Cht1Width, Cht1Height)
        Dim PieStart, PieSweep As Single
        PieStart = -90 ' This corresponds to 'North'
        PieSweep = 0
        ' 31 fill colors, indexes 0 to 30; each slice and its legend swatch share one.
        Dim clrs(30) As Color ' Create array of colors
        clrs(0) = Color.Aqua
        clrs(1) = Color.Green
        clrs(2) = Color.LightYellow
        clrs(3) = Color.DarkBlue
        clrs(4) = Color.Red
        clrs(5) = Color.Khaki
        clrs(6) = Color.HotPink
        clrs(7) = Color.MediumSpringGreen
        clrs(8) = Color.MediumVioletRed
        clrs(9) = Color.NavajoWhite
        clrs(10) = Color.Olive
        clrs(11) = Color.Yellow
        clrs(12) = Color.PowderBlue
        clrs(13) = Color.Salmon
        clrs(14) = Color.Silver
        clrs(15) = Color.YellowGreen
        clrs(16) = Color.SlateBlue
        clrs(17) = Color.Tan
        clrs(18) = Color.Purple
        clrs(19) = Color.Gold
        clrs(20) = Color.IndianRed
        clrs(21) = Color.Honeydew
        clrs(22) = Color.DimGray
        clrs(23) = Color.DarkOrange
        clrs(24) = Color.Cyan
        clrs(25) = Color.Chocolate
        clrs(26) = Color.Chartreuse
        clrs(27) = Color.Azure
        clrs(28) = Color.AntiqueWhite
        clrs(29) = Color.Crimson
        clrs(30) = Color.Turquoise

        ' The bitmap is taller than the page only when the legend below IdealHeight needs more
        ' room, at 50 pixels per category.
        pcbBmp = New Bitmap(PgW, System.Math.Max(PgH, CInt(IdealHeight + RowHeight * SavedDataSet.Tables("CatTot").Rows.Count)))
        pcbBmp.SetResolution(300, 300)
        Dim gStrip As Graphics = Graphics.FromImage(pcbBmp)
        gStrip.DrawString("Expense History Analysis from " & Format(SavedDataSet.Tables("Dates").Rows(0).Item("Dt"), "M/d/yyyy") & _
            " to " & Format(SavedDataSet.Tables("Dates").Rows(1).Item("Dt"), "M/d/yyyy"), PrnTitleFont, myBrush, 100!, 50)
        Dim sidedeg As Single, sum As Decimal
        ' Only rows with ID above zero count toward the total that scales the slices; an empty
        ' result stays DBNull and leaves sum at zero.
        Dim CatSum As Object = SavedDataSet.Tables("CatTot").Compute("Sum(Tot)", "ID > 0")
        If CatSum IsNot DBNull.Value Then sum = CatSum
        ' sidedeg is degrees per currency unit: with a total of 500 it is 0.72, so a category of
        ' 125 sweeps 90 degrees. A zero or negative total makes every slice zero.
        If sum > 0 Then sidedeg = 360 / sum Else sidedeg = 0 ' Define the side lengths in degrees.
        ' Sorting the default view puts the legend, the slices and the copied text in the same
        ' order, largest first.
        SortedView = SavedDataSet.Tables("CatTot").DefaultView
        SortedView.Sort = "Tot DESC"
        Dim c As Integer = -1, i As Integer = -1
        For Each row As DataRowView In SortedView
            c += 1
            i += 1
            ' After index 30 the colors restart at index 1, not 0, so Aqua fills only the first
            ' slice; the 32nd category gets Green.
            If i > clrs.GetUpperBound(0) Then
                i = 1
            End If
            ' Each slice starts where the previous one ended; the start of -90 puts the first
            ' slice straight up, and the slices run clockwise.
            PieStart += PieSweep
            If row.Item("Tot") IsNot DBNull.Value Then
                ' Negative totals are clamped to a zero sweep, so a slice never runs backwards.
                PieSweep = Math.Max(0, row.Item("Tot") * sidedeg) ' Total of expenses for pie sweep.
            Else
                PieSweep = 0
            End If
            Dim myBrush2 As New SolidBrush(clrs(i))
            gStrip.DrawPie(RowCol, PteCoord, PieStart, PieSweep)
            gStrip.FillPie(myBrush2, PteCoord, PieStart, PieSweep)
            ' Legend row c sits at IdealHeight + 50 * c: the name starts at x 2200 and is 400
            ' wide, then the amount is right-aligned in the next 300 pixels.
            Dim r As New RectangleF(ColWidth, IdealHeight + RowHeight * c, IdealWidth, RowHeight)
            gStrip.DrawString(CType(row.Item("Nm"), String), PrntFont, myBrush, r, SnglCellStrFmt)
            r = New RectangleF(ColWidth + IdealWidth, IdealHeight + RowHeight * c, Tab1RowHeight, RowHeight)
            gStrip.DrawString(Format(row.Item("Tot"), "c"), PrntFont, myBrush, r, SnglCellStrAln)
            ' The swatch sits in the 100 pixels left of the names, inset 10 pixels top and bottom
            ' within its row.
            Dim s As New Rectangle(ColWidth - Tab1ColWidth, IdealHeight + RowHeight * c + 10, Tab1ColWidth, RowHeight - 20)
            gStrip.DrawRectangle(RowCol, s)
            gStrip.FillRectangle(myBrush2, s)
            myBrush2.Dispose()
        Next
        'Transfer to the PictureBox
        pcbPrintout.Height = Math.Max(CType(pcbPrintout.Height, Single), (IdealHeight + RowHeight * (c + 1)) * 96 / 300)
        pcbPrintout.Image = pcbBmp
        gStrip.Dispose() : myBrush.Dispose() : PageFrame.Dispose() : RowCol.Dispose()
        PrnTitleFont.Dispose() : PrntFont.Dispose() : ShotFont.Dispose()
        PrintDoc.DefaultPageSettings.Landscape = True
        LMarg = 58 ' .4 inches
        RMarg = 70
        TMarg = 40
        BMarg = 80
    End Sub

    ''' <summary>
    ''' Prints one page-high strip of pcbBmp per call, with PageNum selecting the strip, and asks
    ''' for another page until the strip that reaches the bitmap's bottom has been printed.
    ''' </summary>
    Private Sub PrintDoc_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDoc.PrintPage
        ' Takes the page height less the top and bottom margins, scaled from 96 to 300 per inch: a
        ' height of 850 gives (850 - 40 - 80) * 300 / 96 = 2281.25, stored as 2281 bitmap pixels
        ' per page.
        Dim Pg2Pr As Integer = (PrintDoc.DefaultPageSettings.Bounds.Height - TMarg - BMarg) * 300 / 96
        ' The last strip is cut short to what remains: for a 5000-pixel bitmap, pages 0 and 1 take
        ' 2281 rows each and page 2 takes 5000 - 4562 = 438.
        Dim BmpSubSet As Rectangle = New Rectangle(0, PageNum * Pg2Pr, pcbBmp.Width, Math.Min(Pg2Pr, pcbBmp.Height - PageNum * Pg2Pr))
        Dim PrntBmp As Bitmap = pcbBmp.Clone(BmpSubSet, Imaging.PixelFormat.Format32bppArgb)
        ' Integer division scales the strip back to 96 per inch, and it is drawn at the left and
        ' top margins.
        e.Graphics.DrawImage(PrntBmp, LMarg, TMarg, PrntBmp.Width * 96 \ 300, PrntBmp.Height * 96 \ 300)
        ' In the 5000-pixel example, page 2 ends at 4562 + 438 = 5000, which is not below the
        ' height, so paging stops.
        If PageNum * Pg2Pr + PrntBmp.Height < pcbBmp.Height Then
            PageNum += 1
            e.HasMorePages = True
        Else
            e.HasMorePages = False
            ' Resetting here lets a preview followed by a print start again from the top.
            PageNum = 0
        End If
        PrntBmp.Dispose()
    End Sub

    Private Sub cbtPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtPrint.Click
        ' PageNum is reset here as well as after the last page, so each print starts from the
        ' first strip whatever the previous run left.
        PageNum = 0
        If PrintDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' A preview leaves its own controller on the document (under Mono), so printing gets the printer's back.
            PrintDoc.PrintController = New Printing.StandardPrintController
            PrintDoc.Print()
        End If
    End Sub

    Private Sub cbtPPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtPPreview.Click
        PageNum = 0
        PrintPreviewDialog1.ShowDialog()
    End Sub

    ''' <summary>
    ''' Builds tab-separated text that mirrors the printed budget manager, one line per row, so a
    ''' spreadsheet paste keeps the columns; ExpTitles and IncTitles come from BudMgr, which added
    ''' this button.
    ''' </summary>
    Private Sub cbtBudCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Const Tab As String = ControlChars.Tab
        Const Ret As String = ControlChars.CrLf
        Dim DataForCB As String
        ' DataForCB starts as Nothing, which VB string concatenation treats as empty, so the first
        ' title starts the text.
        For A As Integer = 0 To ExpTitles.GetUpperBound(0)
            If A <> 0 Then DataForCB += Tab
            DataForCB += ExpTitles(A)
        Next
        Dim TempDT As System.Data.DataTable
        TempDT = SavedDataSet.Tables("ExpTB")
        With TempDT
            For B As Integer = 0 To .Rows.Count - 1
                DataForCB &= Ret & .Rows(B).Item("Nm")
                DataForCB &= Tab & Format(.Rows(B).Item("ExpAdj"), "n")
                DataForCB &= Tab & Format(.Rows(B).Item("AvlAdj"), "n")
                DataForCB &= Tab & Format(.Rows(B).Item("CurAvl"), "n")
                DataForCB &= Tab & Format(.Rows(B).Item("Allot"), "n")
                DataForCB &= Tab & .Rows(B).Item("Period")
                DataForCB &= Tab & Format(.Rows(B).Item("Weekly"), "n")
                ' Expense rows, and income rows below, also carry their Note as an extra last
                ' field, which the printout does not show.
                DataForCB &= Tab & .Rows(B).Item("Note")
            Next
        End With
        TempDT = Nothing
        Dim TempDR As DataRow
        TempDR = SavedDataSet.Tables("TotTB").Rows(0)
        DataForCB &= Ret & TempDR.Item("Nm")
        DataForCB &= Tab & Format(TempDR.Item("ExpAdj"), "n")
        DataForCB &= Tab & Format(TempDR.Item("AvlAdj"), "n")
        DataForCB &= Tab & Format(TempDR.Item("CurAvl"), "n")
        DataForCB &= Tab & Format(TempDR.Item("Allot"), "n")
        DataForCB &= Tab & TempDR.Item("Period")
        DataForCB &= Tab & Format(TempDR.Item("Weekly"), "n")
        TempDR = Nothing

        ' A blank line separates the expense block from the income block.
        DataForCB &= Ret & Ret
        For A As Integer = 0 To IncTitles.GetUpperBound(0)
            If A <> 0 Then DataForCB += Tab
            DataForCB += IncTitles(A)
        Next
        TempDT = SavedDataSet.Tables("IncTB")
        With TempDT
            For B As Integer = 0 To .Rows.Count - 1
                DataForCB &= Ret & .Rows(B).Item("Nm")
                ' Doubled tabs leave empty cells, so the values land under the same titles as in
                ' the printout: AllAdj in the third column and Allot in the fifth.
                DataForCB &= Tab & Tab & Format(.Rows(B).Item("AllAdj"), "n")
                DataForCB &= Tab & Tab & Format(.Rows(B).Item("Allot"), "n")
                DataForCB &= Tab & .Rows(B).Item("Period")
                DataForCB &= Tab & Format(.Rows(B).Item("Weekly"), "n")
                DataForCB &= Tab & .Rows(B).Item("Note")
            Next
        End With
        TempDT = Nothing
        TempDR = SavedDataSet.Tables("TotTB").Rows(1)
        DataForCB &= Ret & TempDR.Item("Nm")
        DataForCB &= Tab & Tab & Format(TempDR.Item("AvlAdj"), "n")
        DataForCB &= Tab & Tab & Format(TempDR.Item("Allot"), "n")
        DataForCB &= Tab & TempDR.Item("Period")
        DataForCB &= Tab & Format(TempDR.Item("Weekly"), "n")
        TempDR = Nothing
        TempDR = SavedDataSet.Tables("TotTB").Rows(2)
        DataForCB &= Ret & TempDR.Item("Nm")
        ' Three tabs put CurAvl in the fourth column, the position of Currently Available in the
        ' expense block.
        DataForCB &= Tab & Tab & Tab & Format(TempDR.Item("CurAvl"), "n")
        DataForCB &= Tab & Format(TempDR.Item("Allot"), "n")
        DataForCB &= Tab & TempDR.Item("Period")
        DataForCB &= Tab & Format(TempDR.Item("Weekly"), "n")
        TempDR = Nothing
        Clipboard.SetDataObject(DataForCB)
        MsgBox("The Budget Manager data has been copied to your system clipboard." & vbCr & _
           "You can paste it into any program like Excel or Notepad by pressing Ctrl+v on your keyboard.", _
           MsgBoxStyle.Information, "Copied to clipboard")
    End Sub

    ''' <summary>
    ''' Copies the legend as two tab-separated columns, in the SortedView order set by History,
    ''' which adds this button.
    ''' </summary>
    Private Sub cbtHistCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Const Tab As String = ControlChars.Tab
        Const Ret As String = ControlChars.CrLf
        Dim CatTxt As String = "Category" & Tab & "Total Expenses"
        For Each Row As DataRowView In SortedView
            CatTxt &= Ret & Row.Item("Nm") & Tab & Format(Row.Item("Tot"), "c")
        Next
        Clipboard.SetDataObject(CatTxt)
        MsgBox("The table with categories and totals has been copied to your system clipboard." & vbCr & _
           "You can paste it into any program like Excel or Notepad by pressing Ctrl+v on your keyboard.", _
           MsgBoxStyle.Information, "Copied to clipboard")
    End Sub

#End Region


End Class
