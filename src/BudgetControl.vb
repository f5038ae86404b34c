''' <summary>
''' Posts weekly allotments for each Monday since the latest recorded allotment.
''' </summary>
Module BudgetControl

    'Checks for allotments that have not been entered
    Public Sub UpdateBudget()
        Dim intCounter As Integer ' an integer counter
        Dim dtmStartDate As Date ' the start date
        Dim adoPropCmd As OleDb.OleDbCommand ' temporary commands
        Dim adoDataCmd As OleDb.OleDbCommand
        Dim adoDataRd As OleDb.OleDbDataReader ' a reader used to retrieve values
        Dim strCategoryData(,) As String ' an array to hold category data
        Dim intCatCount As Integer ' a variable for the category count
        Dim decDailyBudget As Decimal ' a variable for the daily budget
        Dim intCategoryCounter As Integer ' a counter used for categories

        ' Connect to the database
        pblConnectionObject.Open()

        ' Determine the latest allotment date
        adoPropCmd = New OleDb.OleDbCommand("SELECT MAX(AlDate) AS MaxDate FROM Allotments " & _
                                           "WHERE Trans_ID < 1000", pblConnectionObject)
        ' Only allotments with Trans_ID below 1000 set the starting date.
        Dim objMaxDate As Object = adoPropCmd.ExecuteScalar
        If objMaxDate Is DBNull.Value Then
            ' With no allotments yet, the days from five days ago through today are checked, so at
            ' most one Monday is posted.
            dtmStartDate = Today.AddDays(-6)
        Else
            dtmStartDate = CDate(objMaxDate)
        End If

        ' If the latest allotment is today or in the future, return
        If dtmStartDate.CompareTo(Today) >= 0 Then
            pblConnectionObject.Close()
            Exit Sub
        End If

        ' Dimension the category data array
        adoPropCmd = New OleDb.OleDbCommand("SELECT COUNT(*) FROM Categories WHERE Type <> 'Special' " & _
                                            "and IsArchived = False", pblConnectionObject)
        ' The array is sized from this count. The reader query below uses the same WHERE clause so
        ' the row counts match.
        intCatCount = CInt(adoPropCmd.ExecuteScalar)
        If intCatCount <= 0 Then
            pblConnectionObject.Close()
            Exit Sub
        End If
        ' Columns: 0 id, 1 type, 2 per-allotment amount, 3 periodicity.
        ReDim strCategoryData(intCatCount - 1, 3)

        ' Obtain category data
        intCounter = 0
        adoDataCmd = New OleDb.OleDbCommand("SELECT CatInc_ID, Type, Per_Allotment, Periodicity " & _
                                            "FROM Categories WHERE Type <> 'Special' and " & _
                                            "IsArchived = False", pblConnectionObject)
        adoDataRd = adoDataCmd.ExecuteReader
        Do While adoDataRd.Read
            strCategoryData(intCounter, 0) = adoDataRd.GetValue(0)
            strCategoryData(intCounter, 1) = adoDataRd.GetString(1)
            strCategoryData(intCounter, 2) = adoDataRd.GetValue(2)
            strCategoryData(intCounter, 3) = adoDataRd.GetString(3)
            intCounter = intCounter + 1
        Loop
        adoDataRd.Close()
        pblConnectionObject.Close()

        ' Loop through the dates until today
        Do While dtmStartDate < Today
            ' increment the start day
            dtmStartDate = dtmStartDate.AddDays(1)

            ' If a monday, then post an allotment
            If dtmStartDate.DayOfWeek = DayOfWeek.Monday Then

                ' loop categories
                For intCategoryCounter = 0 To intCatCount - 1

                    ' Calculate the daily budget
                    Select Case strCategoryData(intCategoryCounter, 3)
                        ' Every periodicity is turned into one week's amount. For example, Monthly
                        ' 100 gives 100 * 12 / 365.25 * 7, about 23.00, and Yearly 520 gives about
                        ' 9.97.
                        Case "Daily"
                            decDailyBudget = CDec(strCategoryData(intCategoryCounter, 2)) * 7
                        Case "Weekly"
                            decDailyBudget = CDec(strCategoryData(intCategoryCounter, 2))
                        Case "Biweekly"
                            decDailyBudget = CDec(strCategoryData(intCategoryCounter, 2)) / 2
                        Case "Semi-monthly"
                            decDailyBudget = (CDec(strCategoryData(intCategoryCounter, 2)) * 24) _
                                / 365.25 * 7
                        Case "Monthly"
                            decDailyBudget = (CDec(strCategoryData(intCategoryCounter, 2)) * 12) _
                                / 365.25 * 7
                        Case "Yearly"
                            decDailyBudget = CDec(strCategoryData(intCategoryCounter, 2)) / 365.25 * 7
                    End Select

                    ' Post the allotment
                    If decDailyBudget <> 0 Then PostAllotment(CInt(strCategoryData(intCategoryCounter, 0)), _
                        dtmStartDate, decDailyBudget, 10)
                Next
            End If
        Loop

    End Sub

End Module
