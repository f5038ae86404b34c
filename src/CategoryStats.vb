''' <summary>
''' Shows spending statistics for one category, using the ID and start date given to the
''' constructor. On load it opens the shared connection and reads the category's type, name,
''' allotment and periodicity. It then moves the start date forward so that only whole periods
''' remain before today. It sums the category's non-deleted transaction amounts from that adjusted
''' date, divides the sum by the number of periods to get an average, and fetches the current
''' balance from PublicRoutines.CategoryBal.
''' </summary>
Public Class CategoryStats
    Dim Categ As Integer
    Dim StDate As Date

	Public Sub New(ByVal Cat As Integer, ByVal SDate As Date)
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
        Categ = Cat
        StDate = SDate
		'Add any initialization after the InitializeComponent() call
	End Sub

    Private Sub CategoryStats_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim SelStr As String
        Dim Cmd As OleDb.OleDbCommand
        Dim Reader As OleDb.OleDbDataReader
        Dim CatName, Periodicity As String
        Dim Allotment As Decimal

        PublicVariables.pblConnectionObject.Open()
        Try

        'Get and display the category name
        SelStr = "SELECT Type, Name, Per_Allotment, Periodicity FROM Categories WHERE CatInc_ID = @CatID"
        Cmd = New OleDb.OleDbCommand(SelStr, PublicVariables.pblConnectionObject)
        ' OleDb binds parameters by position, not by name, so the @CatID placeholder takes this
        ' first parameter.
        Cmd.Parameters.AddWithValue("@CatID", Categ).OleDbType = OleDb.OleDbType.Integer
        Reader = Cmd.ExecuteReader

        ' If several rows match, the last row's values are kept; if none match, the name and
        ' periodicity stay Nothing.
        While Reader.Read()
            ' An income category still has every statistic computed; only the caption and the
            ' window title change.
            If Reader.GetString(0) = "Income" Then  'Checks for income category
                lblCat.Text = "Income:"
                Me.Text = "Income Statistics are not valid"
            End If
            CatName = Reader.GetString(1)
            Allotment = Reader.GetValue(2)
            Periodicity = Reader.GetString(3)
        End While

        Reader.Close()

        lblCatInfo.Text = CatName
        lblCurAmtInfo.Text = Format(Allotment, "c") & " / " & Periodicity

        'Calculate/Display the time period since the category starting date
        Dim NumDays As Single = Today.Subtract(StDate).Days
        Dim dtStartDate As Date
        Dim TimePeriod As Single

        Select Case Periodicity
            Case "Daily"
                dtStartDate = StDate
                TimePeriod = NumDays
            Case "Weekly"
                ' Example: 20 days since the start gives Floor(20/7)*7 = 14, so the start becomes
                ' 14 days ago and TimePeriod is exactly 2.
                dtStartDate = Today.AddDays(-1 * Math.Floor(NumDays / 7) * 7)
                TimePeriod = Today.Subtract(dtStartDate).Days / 7
            Case "Biweekly"
                dtStartDate = Today.AddDays(-1 * Math.Floor(NumDays / 14) * 14)
                TimePeriod = Today.Subtract(dtStartDate).Days / 14
            Case "Semi-monthly"
                ' Rounding keeps AddDays to whole days, so the date gets no time-of-day part from
                ' the fractional period length.
                dtStartDate = Today.AddDays(-1 * Math.Round(Math.Floor(NumDays / (365.25 / 24)) * (365.25 / 24)))
                TimePeriod = Today.Subtract(dtStartDate).Days / (365.25 / 24)
            Case "Monthly"
                ' Example: 100 days gives Floor(100/30.4375) = 3, and 3*30.4375 = 91.3125 rounds
                ' to 91, so TimePeriod is 91/30.4375, about 2.99.
                dtStartDate = Today.AddDays(-1 * Math.Round(Math.Floor(NumDays / (365.25 / 12)) * (365.25 / 12)))
                TimePeriod = Today.Subtract(dtStartDate).Days / (365.25 / 12)
            Case "Yearly"
                dtStartDate = Today.AddDays(-1 * Math.Round(Math.Floor(NumDays / 365.25) * 365.25))
                TimePeriod = Today.Subtract(dtStartDate).Days / 365.25
        End Select

        ' Daily always keeps StDate; the other periodicities change it whenever the elapsed days
        ' leave a remainder.
        If dtStartDate <> StDate Then
            lblSpNote.Text = "Start date adjusted to ensure accurate analysis of full periods"
        End If

        lblAvgExp.Text = "Average " & Periodicity & " Expenses:"
        lblSDateInfo.Text = Format(dtStartDate, "M/d/yyyy")

        'round the # of periods
        lblPeriodsInfo.Text = Math.Round(CDbl(TimePeriod))

        '#######---Getting total expenses---######

        'get total expenses
        Dim TotEx As Decimal
        Dim TotExCmd As New OleDb.OleDbCommand("SELECT SUM (Amount) FROM Trans_Category INNER JOIN Transactions ON Trans_Category.Trans_ID = Transactions.Trans_ID WHERE CatInc_ID = @CatIncID AND IsDeleted = False AND TrDate >= @SDate", PublicVariables.pblConnectionObject)
        ' Placeholders are filled in order, so @CatIncID must be added before @SDate.
        TotExCmd.Parameters.AddWithValue("@CatIncID", Categ).OleDbType = OleDb.OleDbType.Integer
        TotExCmd.Parameters.AddWithValue("@SDate", dtStartDate).OleDbType = OleDb.OleDbType.Date
        Try
            ' SUM over no matching rows returns DBNull, which CDec cannot convert; the Catch turns
            ' that, or any other failure, into 0.
            TotEx = CDec(TotExCmd.ExecuteScalar())
        Catch Ex As Exception
            TotEx = 0
        End Try

        '#######---Get average expenses---#######
        Dim AvgExpNum As Decimal

        ' The test uses the rounded count but the division uses the raw TimePeriod, so a count
        ' below 0.5 yields 0 instead of a division by a tiny number.
        If Math.Round(TimePeriod) > 0 Then
            'total expenses / number of whole times its Periodicity has passed since the start date
            AvgExpNum = TotEx / TimePeriod
        Else
            AvgExpNum = 0
        End If

        '#######---Getting the current amount left in the category---#######
        Dim CurrentLeft As Decimal
        CurrentLeft = PublicRoutines.CategoryBal(Categ)

        'close the database connection
        PublicVariables.pblConnectionObject.Close()

        'display them
        lblTotExpInfo.Text = Format(TotEx, "c")
        lblAvgExpInfo.Text = Format(AvgExpNum, "c")
        lblCurAvlInfo.Text = Format(CurrentLeft, "c")

        Finally
            If Reader IsNot Nothing Then Reader.Close()
            ' Runs on every path through the Try, so the connection closes even when a query
            ' throws; closing an already closed connection has no effect.
            PublicVariables.pblConnectionObject.Close()
        End Try
    End Sub

End Class
