' Brings an installation's settings files and its budget database up to the layout the running
' program expects, and asks a web server whether a newer release exists. CheckAppVers reads the
' stored program version and runs the settings conversions needed between it and the current
' version, oldest step first, then records the new version and the upgrade date. CheckDBVers gets
' the schema version from the Vitals table through GetDBVers and runs that version's chain of DDL
' and data changes on the shared OleDb connection, opening the connection around each chain and
' stamping the new version last. The database helpers expect that connection to be open already,
' while AllowZeroLength opens its own ADO connection to the same file. CheckForUpgrades compares
' the server's version with the stored one and can end the program to open an upgrade page.
Imports System.Data.OleDb
Imports System.Net 'necessary for HTTP stuff

Module VersionMgmt

    '********************** IMPORTANT! ***********************
    'Any time you change or add a setting to an existing program setting .CONFIG file name, CHANGE OR ADD THE CHANGE IN VERSION CONTROL FUNCTION CheckAppVers (OF COURSE ALSO UPDATE THE AppVers LISTED IN THE config FILE & the ABOUT WINDOW).
    'Any time you change or add a setting to an existing program setting .DAT file name in the HD's username or 3D Budget folder, CHANGE OR ADD IN THE VERSION CONTROL UPDATE FUNCTION FOR THIS SECTION.
    '(Same goes for configuration .DAT filenames in the HD's username or windows folder.)  You definitely also need to CHANGE OR ADD IN THE VERSION CONTROL UPDATE FUNCTION FOR THIS SECTION if you change a variable name within those files, or if you merge different data pieces.
    'ABOVE ALL...  YOU NEED TO CHANGE OR ADD IN THE VERSION CONTROL UPDATE FUNCTION FOR THIS SECTION if you change anything whatsoever about the database.

    'AND...  Any time you move an entry between the USER config and the PROGRAM config...  REMEMBER TO update the settings files IN THE VERSION CONTROL UPDATE FUNCTION FOR THIS SECTION.

    Public Sub CheckAppVers(ByVal NewAppVers As String)

        Dim AppVers As String
        Dim VersionList() As String
        Dim RecursCount As String
        Dim ConfigArry() As String
        Dim Chars As Integer
        Dim ConfigStream As IO.StreamReader
        Dim ConfigFile As IO.StreamWriter
        Dim ConfigText As String
        Dim CharLoc As Integer
        Dim LineCount As Integer

        ' The stored version decides which conversions run; NewAppVers is the version the caller
        ' passes in for the running build.
        AppVers = PublicRoutines.ReadSettingsFile("AppVers", "", 3, PublicVariables.pblConfigFile)

        ' Each older version lists every step its successors also need, always in the same order,
        ' so a 2.1.2 install runs six steps while a 2.2.6 install runs only AddInitialPrompt.
        ' Select Case takes the first match, so if NewAppVers equals one of the listed strings,
        ' nothing runs for it.
        Select Case AppVers

            Case NewAppVers

                'do nothing

            Case "2.2.6"

                AddInitialPrompt()

            Case "2.2.2", "2.2.3", "2.2.4", "2.2.5"

                AddDonationCheck()
                AddInitialPrompt()

            Case "2.2.0", "2.2.1"

                AddVrsCheckDate()
                AddDonationCheck()
                AddInitialPrompt()

            Case "2.1.4", "2.1.5"

                ChangeWinSettingsFormat()
                SaveInitDate()
                AddVrsCheckDate()
                AddDonationCheck()
                AddInitialPrompt()

            Case "2.1.3"

                VersionList = PublicRoutines.GetVersionList()
                ' The notice appears only when the list has more than one entry, that is, when its
                ' upper bound is above zero.
                If VersionList.GetUpperBound(0) > 0 Then
                    MsgBox("Notice of potentially corrupted file path:" & ControlChars.Lf & "If you had the software version 2.1.3 and you used the 'Copy Version' functionality to create a copy of your budget database, there is a chance that the file path of the new version is corrupted.  To correct this, you should open the 'Select Budget Version' window (File > Open Version) and choose 'Browse' to identify the correct path for each copied database.  After you do this, the file paths will be correct." & ControlChars.Lf & "I apologize for this inconvenience.", MsgBoxStyle.Information, "Possible data corruption")
                End If
                ChangeWinSettingsFormat()
                SaveInitDate()
                AddVrsCheckDate()
                AddDonationCheck()
                AddInitialPrompt()

            Case "2.1.2"

                ' This is the same chain as 2.1.3 without the notice, with RemoveFirstTransPost
                ' run first.
                RemoveFirstTransPost()
                ChangeWinSettingsFormat()
                SaveInitDate()
                AddVrsCheckDate()
                AddDonationCheck()
                AddInitialPrompt()

            ' An empty AppVers is handled like 2.1.1. The program config is first rewritten with
            ' every entry's parts passed through EncodeConfig, and then the full chain runs.
            Case "", "2.1.1"

                ' The first pass only counts lines, so the array can be sized before the second
                ' pass fills it.
                LineCount = 0
                ConfigStream = New IO.StreamReader(PublicVariables.pblConfigFile)
                Do While ConfigStream.Peek >= 0
                    ConfigStream.ReadLine()
                    LineCount += 1
                Loop
                ConfigStream.Close()

                ' ReDim to upper bound LineCount gives one more slot than there are lines, and
                ' that spare slot stays Nothing.
                ReDim ConfigArry(LineCount)
                ConfigText = ""
                LineCount = 0
                ConfigStream = New IO.StreamReader(PublicVariables.pblConfigFile)
                Do While ConfigStream.Peek >= 0
                    ConfigText = ConfigStream.ReadLine()
                    ' A line is parsed only when it is longer than 16 characters and has '>' at
                    ' index 15. Such a line is treated as '>' + a 14-character padded name + '>' +
                    ' value + '>' + third field + '>'. Any other line is copied unchanged.
                    If ConfigText.Length > 16 Then
                        If ConfigText.Chars(15).ToString = ">" Then
                            ' Chars is the '>' that ends the value. Example: '>AppVers
                            ' >2.1.1>3>' has length 24, so Chars is 21, the value is Substring(16,
                            ' 5) = '2.1.1', and the third field is Substring(22, 24 - 2 - 21) =
                            ' '3', which drops the closing '>'.
                            Chars = ConfigText.IndexOf(">", 16)
                            CharLoc = ConfigText.IndexOf(">", Chars + 2)
                            ' The name comes from its fixed 14-character slot, with its padding
                            ' trimmed before encoding.
                            Dim AttName As String = ConfigText.Substring(1, 14).TrimEnd
                            Dim AttValue As String = ConfigText.Substring(16, Chars - 16)
                            RecursCount = ConfigText.Substring(Chars + 1, ConfigText.Length - 2 - Chars)

                            AttName = PublicRoutines.EncodeConfig(AttName)
                            AttValue = PublicRoutines.EncodeConfig(AttValue)
                            RecursCount = PublicRoutines.EncodeConfig(RecursCount)

                            ' The entry is rebuilt in the same layout from the encoded parts.
                            ' PadRight(14) puts the second '>' back at index 15 for names that fit
                            ' in 14 characters, which is what the parsing above looks for.
                            ConfigArry(LineCount) = ">" & AttName.PadRight(14) & ">" & AttValue & ">" & RecursCount & ">"
                        Else
                            ConfigArry(LineCount) = ConfigText
                        End If
                    Else
                        ConfigArry(LineCount) = ConfigText
                    End If

                    LineCount += 1
                Loop
                ConfigStream.Close()
                ' Append is False, so the file is overwritten with the rebuilt lines.
                ConfigFile = New IO.StreamWriter(PublicVariables.pblConfigFile, False)
                For LineCount = 0 To ConfigArry.GetUpperBound(0)
                    ' In VB, Nothing compares equal to an empty string, so the spare last slot and
                    ' any blank lines are left out of the rewritten file.
                    If Not ConfigArry(LineCount) = "" Then ConfigFile.WriteLine(ConfigArry(LineCount))
                Next
                ConfigFile.Close()

                RemoveFirstTransPost()
                ChangeWinSettingsFormat()
                SaveInitDate()
                AddVrsCheckDate()
                AddDonationCheck()
                AddInitialPrompt()

        End Select

        'AppVers needs to be updated no matter what
        Select Case AppVers
            Case NewAppVers
                'do nothing
            Case Else
                ' This runs only when the stored version differs. AppVers and UpgrDate therefore
                ' change once per upgrade, and the conversion chain does not run again on the next
                ' start.
                PublicRoutines.UpdateSettingsFile("AppVers", "", NewAppVers, 3, False, PublicVariables.pblConfigFile)
                PublicRoutines.UpdateSettingsFile("UpgrDate", "", Date.Today.ToString, 3, False, PublicVariables.pblConfigFile)
        End Select

    End Sub

    '*********************** VERSION CONTROL FUNCTIONS FOR CONFIG AND WINSETTINGS ***************************
    Private Sub RemoveFirstTransPost()

        Dim UsrInitDate As String

        ' Each pass reads the second field of a FirstTransPost entry in the user config and uses
        ' it as the key for the calls that follow.
        Do
            UsrInitDate = PublicRoutines.ReadSettingsFile("FirstTransPost", "", 2, PublicVariables.pblUsrConfigFile)
            If Not UsrInitDate = "" Then
                ' When that entry's third field is 'No', a PostCount value of '1' is written under
                ' the same key before the entry goes.
                If PublicRoutines.ReadSettingsFile("FirstTransPost", UsrInitDate, 3, PublicVariables.pblUsrConfigFile) = "No" Then PublicRoutines.UpdateSettingsFile("PostCount", UsrInitDate, "1", 3, False, PublicVariables.pblUsrConfigFile)
                ' The loop ends only when the read comes back empty, so it depends on this
                ' True-flagged update with an empty value taking the entry out.
                PublicRoutines.UpdateSettingsFile("FirstTransPost", UsrInitDate, "", 3, True, PublicVariables.pblUsrConfigFile)
            End If
        Loop Until UsrInitDate = ""

    End Sub

    ''' <summary>
    ''' Merges each window's separate State, LocX, LocY, Width and Height entries in the user config
    ''' into one '&lt;prefix&gt;WinSettings' entry whose value is 'state,x,y,w,h,!'. A window is
    ''' identified by the first two characters of the setting name, and its entries are matched by
    ''' their second field.
    ''' </summary>
    Private Sub ChangeWinSettingsFormat()

        Dim LastAttName As String
        Dim AttValue As String
        Dim AttName As String
        Dim StateChange As Boolean
        Dim ConfigStream As IO.StreamReader
        Dim ConfigText As String
        Dim CharLoc As Integer
        Dim WinAttArry(4) As String
        Dim WinSettings As String

        ConfigText = ""
        WinSettings = ""

        ' Each outer pass converts at most one window, because after the first match the inner
        ' loop reads the rest of the file. Passes reread the file until one finds no window
        ' setting. That only happens because the True-flagged updates below remove the entries
        ' just handled.
        Do
            ConfigStream = New IO.StreamReader(PublicVariables.pblUsrConfigFile)
            StateChange = False
            ' The array is reset on every pass, so a window's missing values come out empty in the
            ' combined string instead of carrying over from the previous window.
            WinAttArry = New String() {"", "", "", "", ""}
            Do While ConfigStream.Peek >= 0
                ConfigText = ConfigStream.ReadLine()
                If ConfigText.Length > 16 Then
                    WinSettings = ConfigText.Substring(1, 14).Trim
                    ' Contains picks the candidate names, and the exact suffix after the
                    ' two-character prefix, tested below, decides which array slot is filled.
                    If WinSettings.Contains("State") Or WinSettings.Contains("LocX") Or WinSettings.Contains("LocY") Or WinSettings.Contains("Width") Or WinSettings.Contains("Height") Then
                        ' Example: 'MNState' gives the prefix 'MN' and the suffix 'State'. Despite
                        ' its name, AttName holds the third field, the stored setting. AttValue
                        ' holds the second field, which is used to find the window's other
                        ' entries.
                        LastAttName = WinSettings.Substring(0, 2)
                        StateChange = True
                        CharLoc = ConfigText.IndexOf(">", 16)
                        AttValue = ConfigText.Substring(16, CharLoc - 16)
                        AttName = ConfigText.Substring(CharLoc + 1, ConfigText.Length - 2 - CharLoc)
                        Select Case WinSettings.Substring(2)
                            Case "State"
                                ' A stored 'Maximized' state is carried over as 'Normal' for every
                                ' window except the one with prefix 'MN'.
                                If AttName = "Maximized" And Not LastAttName = "MN" Then AttName = "Normal"
                                WinAttArry(0) = AttName
                            Case "LocX"
                                WinAttArry(1) = AttName
                            Case "LocY"
                                WinAttArry(2) = AttName
                            Case "Width"
                                WinAttArry(3) = AttName
                            Case "Height"
                                WinAttArry(4) = AttName
                        End Select

                        ' Scans only the remainder of the file for entries with the same prefix
                        ' and the same second field, so the first of a window's entries to appear
                        ' in the file is where its collection starts.
                        Do While ConfigStream.Peek >= 0

                            ConfigText = ConfigStream.ReadLine
                            If ConfigText.Length > 16 Then
                                WinSettings = ConfigText.Substring(1, 14).Trim
                                If WinSettings.Substring(0, 2) = LastAttName Then
                                    CharLoc = ConfigText.IndexOf(">", 16)
                                    If ConfigText.Substring(16, CharLoc - 16) = AttValue Then
                                        AttName = ConfigText.Substring(CharLoc + 1, ConfigText.Length - 2 - CharLoc)
                                        Select Case WinSettings.Substring(2)
                                            Case "State"
                                                If AttName = "Maximized" And Not LastAttName = "MN" Then AttName = "Normal"
                                                WinAttArry(0) = AttName
                                            Case "LocX"
                                                WinAttArry(1) = AttName
                                            Case "LocY"
                                                WinAttArry(2) = AttName
                                            Case "Width"
                                                WinAttArry(3) = AttName
                                            Case "Height"
                                                WinAttArry(4) = AttName
                                        End Select
                                    End If
                                End If
                            End If
                        Loop
                    End If
                End If
            Loop

            ConfigStream.Close()
            If StateChange Then
                ' The five old entries are removed under the matched second field. The outer
                ' loop's exit depends on this step.
                PublicRoutines.UpdateSettingsFile(LastAttName & "State", AttValue, "", 3, True, PublicVariables.pblUsrConfigFile)
                PublicRoutines.UpdateSettingsFile(LastAttName & "LocX", AttValue, "", 3, True, PublicVariables.pblUsrConfigFile)
                PublicRoutines.UpdateSettingsFile(LastAttName & "LocY", AttValue, "", 3, True, PublicVariables.pblUsrConfigFile)
                PublicRoutines.UpdateSettingsFile(LastAttName & "Width", AttValue, "", 3, True, PublicVariables.pblUsrConfigFile)
                PublicRoutines.UpdateSettingsFile(LastAttName & "Height", AttValue, "", 3, True, PublicVariables.pblUsrConfigFile)
                ' A window with the prefix 'AM' loses its old entries without getting a combined
                ' WinSettings entry.
                If Not LastAttName = "AM" Then
                    PublicRoutines.UpdateSettingsFile(LastAttName & "WinSettings", AttValue, WinAttArry(0) & "," & WinAttArry(1) & "," & WinAttArry(2) & "," & WinAttArry(3) & "," & WinAttArry(4) & ",!", 3, False, PublicVariables.pblUsrConfigFile)
                End If
            End If
        Loop Until StateChange = False

    End Sub

    ''' <summary>
    ''' Copies InitDate from the program config into the user config, passing both the name and the
    ''' value through EncodeConfig, the same encoding the 2.1.1 rewrite applies to the program
    ''' config.
    ''' </summary>
    Private Sub SaveInitDate()

        Dim ActInitDate As String

        ActInitDate = PublicRoutines.ReadSettingsFile("InitDate", "", 3, PublicVariables.pblConfigFile)
        PublicRoutines.UpdateSettingsFile(PublicRoutines.EncodeConfig("InitDate"), "", PublicRoutines.EncodeConfig(ActInitDate), 3, False, PublicVariables.pblUsrConfigFile)

    End Sub

    ''' <summary>
    ''' Records today as the last version check, with CheckVers set to TRUE and AutoChkVers set to
    ''' FALSE. CheckForUpgrades overwrites LastVrsCheck after each check that gets an answer.
    ''' </summary>
    Private Sub AddVrsCheckDate()

        PublicRoutines.UpdateSettingsFile("LastVrsCheck", "", Date.Today.ToString, 3, False, PublicVariables.pblConfigFile)
        PublicRoutines.UpdateSettingsFile("CheckVers", "", "TRUE", 3, False, PublicVariables.pblConfigFile)
        PublicRoutines.UpdateSettingsFile("AutoChkVers", "", "FALSE", 3, False, PublicVariables.pblConfigFile)

    End Sub

    Private Sub AddDonationCheck()

        ' Donated becomes TRUE only when Seal reads exactly 'TRUE'. Any other value, including an
        ' empty one, gives FALSE.
        If PublicRoutines.ReadSettingsFile("Seal", "", 3, PublicVariables.pblConfigFile) <> "TRUE" Then
            PublicRoutines.UpdateSettingsFile("Donated", "", "FALSE", 3, False, PublicVariables.pblConfigFile)
        Else
            PublicRoutines.UpdateSettingsFile("Donated", "", "TRUE", 3, False, PublicVariables.pblConfigFile)
        End If
        ' DonationAsked is dated one month before today, so the stored date is already a month in
        ' the past when the upgrade finishes.
        PublicRoutines.UpdateSettingsFile("DonationAsked", "", Date.Today.AddMonths(-1).ToString, 3, False, PublicVariables.pblConfigFile)
        PublicRoutines.UpdateSettingsFile("AskDonation", "", "TRUE", 3, False, PublicVariables.pblConfigFile)

    End Sub

    Private Sub AddInitialPrompt()

        ' Every upgraded install gets ShowPrompt set to FALSE.
        PublicRoutines.UpdateSettingsFile("ShowPrompt", "", "FALSE", 3, False, PublicVariables.pblConfigFile)

    End Sub

    '******************************* DATABASE VERSION CONTROL ************************************
    Public Sub CheckDBVers(ByVal DBPath As String)

        Dim NewDBVers As String
        Dim ActDBVers As String
        Dim SetVitals As OleDbCommand
        Dim AddVitalCols As OleDbCommand
        Dim DropVitalCols As OleDbCommand
        Dim AddCat As OleDbCommand
        Dim MakeVitals As OleDbCommand
        Dim AddVitals As OleDbCommand
        Dim SetCatStart As OleDbCommand
        Dim ChangeVers As OleDbCommand

        ' GetDBVers opens and closes the shared connection itself, so each case below opens it
        ' again before its commands run and closes it afterwards.
        ActDBVers = GetDBVers(PublicVariables.pblConnectionObject)
        ' Each older version has its own complete chain to reach NewDBVers; the cases do not build
        ' on one another.
        NewDBVers = "2.3"

        Select Case ActDBVers

            Case NewDBVers

                'do nothing

            Case "2.2"

                PublicVariables.pblConnectionObject.Open()
                ' A 2.2 database only lacks the low-balance and OFX columns.
                Add_LowBalandOFXFields(DBPath)
                PublicVariables.pblConnectionObject.Close()

            Case "2.1"

                PublicVariables.pblConnectionObject.Open()
                ' For 2.1, the Vitals columns are dropped and added again as varchar(50) NOT NULL,
                ' and then Val is allowed to hold empty strings through ADOX.
                DropVitalCols = New OleDbCommand("ALTER TABLE Vitals DROP COLUMN Characteristic, Val", PublicVariables.pblConnectionObject)
                DropVitalCols.ExecuteNonQuery()
                AddVitalCols = New OleDbCommand("ALTER TABLE Vitals ADD Characteristic varchar(50) NOT NULL, Val varchar(50) NOT NULL", PublicVariables.pblConnectionObject)
                AddVitalCols.ExecuteNonQuery()
                AllowZeroLength(DBPath, "Vitals", "Val")
                ' With no WHERE clause, every row of Vitals gets Characteristic 'Version' and Val
                ' NewDBVers.
                SetVitals = New OleDbCommand("UPDATE Vitals SET Characteristic = 'Version', Val = @Vers", PublicVariables.pblConnectionObject)
                SetVitals.Parameters.AddWithValue("@Vers", NewDBVers)
                SetVitals.ExecuteNonQuery()
                ' These helpers run on the connection opened above. MovePassword needs the rebuilt
                ' Vitals columns in place to insert its row.
                ChangeReconFields()
                MovePassword()
                Add_LowBalandOFXFields(DBPath)
                MakeOneIncome()
                PublicVariables.pblConnectionObject.Close()

            Case "2.0"

                PublicVariables.pblConnectionObject.Open()
                ' GetDBVers returns '2.0' when Vitals does not exist, so for 2.0 that table is
                ' created here and seeded with one Version row after the Categories change.
                AddCat = New OleDbCommand("ALTER TABLE Categories ADD Per_Start datetime NOT NULL", PublicVariables.pblConnectionObject)
                AddCat.ExecuteNonQuery()
                ' Per_Start is NOT NULL with no default, so every existing category gets the same
                ' fixed start date.
                SetCatStart = New OleDbCommand("UPDATE Categories SET Per_Start = #1/1/2010#", PublicVariables.pblConnectionObject) 'include this line if you add a not null column to an existing table - then its data gets set to this
                SetCatStart.ExecuteNonQuery()
                MakeVitals = New OleDbCommand("CREATE TABLE Vitals (Characteristic varchar(50) NOT NULL, Val varchar(50) NOT NULL)", PublicVariables.pblConnectionObject)
                MakeVitals.ExecuteNonQuery()
                ' Allowing zero-length Val lets later inserts, such as MovePassword's, store an
                ' empty string.
                AllowZeroLength(DBPath, "Vitals", "Val")
                AddVitals = New OleDbCommand("INSERT INTO Vitals (Characteristic, Val) VALUES ('Version',@Vers)", PublicVariables.pblConnectionObject)
                AddVitals.Parameters.AddWithValue("@Vers", NewDBVers)
                AddVitals.ExecuteNonQuery()
                ChangeReconFields()
                MovePassword()
                Add_LowBalandOFXFields(DBPath)
                MakeOneIncome()
                PublicVariables.pblConnectionObject.Close()

        End Select

        ' Every value other than NewDBVers reaches this update, including one that no case above
        ' matched. For 2.2, this is the only place the version row changes.
        Select Case ActDBVers
            Case NewDBVers
                'do nothing
            Case Else
                PublicVariables.pblConnectionObject.Open()
                ChangeVers = New OleDbCommand("UPDATE Vitals SET Val = @NewVers WHERE Characteristic = 'Version'", PublicVariables.pblConnectionObject)
                ChangeVers.Parameters.AddWithValue("@NewVers", NewDBVers)
                ChangeVers.ExecuteNonQuery()
                PublicVariables.pblConnectionObject.Close()
        End Select

    End Sub

    ''' <summary>
    ''' Returns the version stored in Vitals, or '2.0' when the Vitals table is missing or the query
    ''' returns no row. The connection is opened and closed here, so it has to be passed in closed,
    ''' and it comes back closed.
    ''' </summary>
    Public Function GetDBVers(ByVal DBConn As OleDbConnection) As String

        Dim TestVers As OleDbCommand
        Dim TblTable As DataTable
        Dim VersObj As Object = Nothing
        Dim VersString As String

        TestVers = New OleDbCommand("SELECT Val FROM Vitals WHERE Characteristic = 'Version'", DBConn)

        DBConn.Open()
        ' The restriction array is catalog, schema, table name, table type, so only a user table
        ' named Vitals is listed. Checking first keeps the SELECT from running against a database
        ' without that table.
        TblTable = DBConn.GetOleDbSchemaTable(OleDbSchemaGuid.Tables, New Object() {Nothing, Nothing, "Vitals", "TABLE"})
        If TblTable.Rows.Count > 0 Then VersObj = TestVers.ExecuteScalar
        DBConn.Close()

        If VersObj Is Nothing Then
            VersString = "2.0"
        Else
            VersString = VersObj.ToString
        End If
        ' TrimEnd drops trailing spaces so the value can equal the plain version strings in the
        ' cases of CheckDBVers.
        VersString = VersString.TrimEnd
        Return VersString

    End Function

    ''' <summary>
    ''' Sets Jet's 'Allow Zero Length' property on one column through ADOX, which the OleDb DDL in
    ''' this module does not set. Text columns declared NOT NULL need it before '' can be stored,
    ''' which the blank-filling updates depend on. It uses its own ADO connection to the file at
    ''' Path, separate from the shared OleDb connection, and closes that connection when it is done.
    ''' </summary>
    Private Sub AllowZeroLength(ByVal Path As String, ByVal TblNm As String, ByVal ColNm As String)

        Dim CatalogDB As ADOX.Catalog
        Dim DBConn As ADODB.Connection
        Dim CatColumn As ADOX.Column

        DBConn = New ADODB.Connection
        DBConn.Open("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & Path)
        CatalogDB = New ADOX.Catalog
        CatalogDB.ActiveConnection = DBConn
        CatColumn = CatalogDB.Tables(TblNm).Columns(ColNm)
        CatColumn.Properties("Jet OLEDB:Allow Zero Length").Value = True
        DBConn.Close()

    End Sub

    Private Sub ChangeReconFields()

        Dim ReconMdfd As OleDbCommand
        Dim ReconData As OleDbCommand
        Dim ReconDrop As OleDbCommand

        ' Adds three currency columns that replace Difference and ReconAssets in Reconciliations.
        ReconMdfd = New OleDbCommand("ALTER TABLE Reconciliations ADD BudAssumptions currency NOT NULL DEFAULT 0, MissedExp currency NOT NULL DEFAULT 0, FAChange currency NOT NULL DEFAULT 0", PublicVariables.pblConnectionObject)
        ReconMdfd.ExecuteNonQuery()
        ' This UPDATE has to run before the DROP below, because it reads both old columns.
        ' Example: FreeAssets 500, ReconAssets 450 and Difference 20 give MissedExp -20 and
        ' FAChange 500 - (450 - 20) = 70.
        ReconData = New OleDbCommand("UPDATE Reconciliations SET BudAssumptions = BudgetedAvail + BudgetedUndistr + TBBudgeted + EarlyIncome, MissedExp = Difference * -1, FAChange = FreeAssets - (ReconAssets - Difference)", PublicVariables.pblConnectionObject)
        ReconData.ExecuteNonQuery()
        ReconDrop = New OleDbCommand("ALTER TABLE Reconciliations DROP COLUMN Difference, ReconAssets", PublicVariables.pblConnectionObject)
        ReconDrop.ExecuteNonQuery()

    End Sub

    Private Sub MovePassword()

        Dim DBPass As String
        Dim InsertPass As OleDbCommand

        ' The 'Crystal' entry for the current version name moves from the user config into a
        ' Vitals row. The config entry is removed before the insert, on the already open shared
        ' connection.
        DBPass = PublicRoutines.ReadSettingsFile("Crystal", PublicVariables.pblVersionName, 3, PublicVariables.pblUsrConfigFile)
        PublicRoutines.UpdateSettingsFile("Crystal", PublicVariables.pblVersionName, "", 3, True, PublicVariables.pblUsrConfigFile)
        InsertPass = New OleDbCommand("INSERT INTO Vitals (Characteristic,Val) VALUES('Crystal',@Pass)", PublicVariables.pblConnectionObject)
        InsertPass.Parameters.AddWithValue("@Pass", DBPass)
        InsertPass.ExecuteNonQuery()

    End Sub

    Private Sub MakeOneIncome()

        Dim CountCat As OleDbCommand
        Dim CatID As Integer
        Dim IncCount As Date

        CountCat = New OleDbCommand("SELECT COUNT(*) FROM Categories WHERE Type = 'Income'", PublicVariables.pblConnectionObject)
        ' When no category has Type 'Income', one is created. The shared connection is closed
        ' around GetNewID and CreateCategory and reopened afterwards, so the caller still finds it
        ' open for its final Close.
        If CountCat.ExecuteScalar <= 0 Then
            PublicVariables.pblConnectionObject.Close()
            CatID = PublicRoutines.GetNewID("Categories")
            ' Weekday with Monday as the first day returns 1 for Monday through 7 for Sunday, so
            ' AddDays(1 - w) lands on this week's Monday. On a Thursday, w is 4 and the date moves
            ' back 3 days.
            IncCount = Date.Today.AddDays(1 - Weekday(Date.Today, FirstDayOfWeek.Monday))
            PublicRoutines.CreateCategory("Income", CatID, "Various income", "System generated so that there is at least one income source", "", 0, PublicVariables.pblPeriods(1), IncCount, False, False, 0)
            PublicVariables.pblConnectionObject.Open()
        End If

    End Sub

    Private Sub Add_LowBalandOFXFields(ByVal DBPath As String)

        Dim DBChange As OleDbCommand
        Dim SetDef As OleDbCommand
        Dim AcctIDChg As OleDbCommand
        Dim CatLowBalChg As OleDbCommand
        Dim TransTIDChg As OleDbCommand
        Dim TransDef As OleDbCommand

        ' Adds the low-balance and online-banking columns to Accounts in one ALTER. Apart from
        ' LowBal, none of them has a default, so existing rows are filled by the UPDATE further
        ' down.
        DBChange = New OleDbCommand("ALTER TABLE Accounts " &
            "ADD LowBal_Alert bit NOT NULL, " &
              "LowBal currency NOT NULL DEFAULT 0, " &
              "AutoSync bit NOT NULL, " &
              "LastSync datetime NOT NULL, " &
              "FI_Org varchar(50) NOT NULL, " &
              "FI_ID varchar(50) NOT NULL, " &
              "FI_Url varchar(250) NOT NULL, " &
              "OFX_Routing varchar(50) NOT NULL, " &
              "OFX_Account varchar(50) NOT NULL, " &
              "OFX_ActType varchar(50) NOT NULL, " &
              "OFX_Vers varchar(50) NOT NULL, " &
              "OFX_UserID varchar(50) NOT NULL, " &
              "OFX_Psw varchar(50) NOT NULL", PublicVariables.pblConnectionObject)
        DBChange.ExecuteNonQuery()

        ' Each of these text columns must allow zero-length strings before the UPDATE below writes
        ' '' into it.
        AllowZeroLength(DBPath, "Accounts", "FI_Org")
        AllowZeroLength(DBPath, "Accounts", "FI_ID")
        AllowZeroLength(DBPath, "Accounts", "FI_Url")
        AllowZeroLength(DBPath, "Accounts", "OFX_Routing")
        AllowZeroLength(DBPath, "Accounts", "OFX_Account")
        AllowZeroLength(DBPath, "Accounts", "OFX_ActType")
        AllowZeroLength(DBPath, "Accounts", "OFX_Vers")
        AllowZeroLength(DBPath, "Accounts", "OFX_UserID")
        AllowZeroLength(DBPath, "Accounts", "OFX_Psw")

        ' Every existing account gets alerts and sync off, a low balance of 0, the same fixed
        ' LastSync date, and empty text in the new columns.
        SetDef = New OleDbCommand("UPDATE Accounts SET LowBal_Alert=FALSE, LowBal=0, AutoSync=FALSE, LastSync=#1/1/2010#, FI_Org='', FI_ID='', FI_Url='', OFX_Routing='', OFX_Account='', OFX_ActType='', OFX_Vers='', OFX_UserID='', OFX_Psw=''", PublicVariables.pblConnectionObject)
        SetDef.ExecuteNonQuery()

        ' Despite the variable name, this alters Categories, adding the same low-balance pair that
        ' Accounts received, and the next update sets both for every category.
        AcctIDChg = New OleDbCommand("ALTER TABLE Categories ADD LowBal_Alert bit NOT NULL, LowBal currency NOT NULL DEFAULT 0", PublicVariables.pblConnectionObject)
        AcctIDChg.ExecuteNonQuery()

        CatLowBalChg = New OleDbCommand("UPDATE Categories SET LowBal_Alert=FALSE, LowBal=0", PublicVariables.pblConnectionObject)
        CatLowBalChg.ExecuteNonQuery()

        TransTIDChg = New OleDbCommand("ALTER TABLE Transactions ADD FI_TID varchar(100) NOT NULL", PublicVariables.pblConnectionObject)
        TransTIDChg.ExecuteNonQuery()

        ' Same order as above: FI_TID is allowed empty strings first, and then every existing
        ' transaction is filled with ''.
        AllowZeroLength(DBPath, "Transactions", "FI_TID")

        TransDef = New OleDbCommand("UPDATE Transactions SET FI_TID=''", PublicVariables.pblConnectionObject)
        TransDef.ExecuteNonQuery()

    End Sub

    '****************************** OTHER *******************************
    Public Sub CheckForUpgrades()

        'generate web request
        Dim HTTPData() As Byte = System.Text.ASCIIEncoding.ASCII.GetBytes("&auth=AUTH_KEY_PLACEHOLDER")

        ' Builds a form-encoded POST whose body is the ASCII bytes above. ContentLength has to
        ' match that byte count before the request stream is written.
        Dim HTTPupgrdReq As HttpWebRequest
        HTTPupgrdReq = HttpWebRequest.Create("http://www.upgrades.example/cgi-bin/ReturnLatestVers.cgi")
        HTTPupgrdReq.Method = "POST"
        HTTPupgrdReq.ContentType = "application/x-www-form-urlencoded"
        HTTPupgrdReq.ContentLength = HTTPData.Length
        Dim ReqStream As System.IO.Stream
        Dim ResStream As System.IO.Stream
        Dim HTTPupgrdRes As HttpWebResponse

        'make the web request
        Try
            ' Any exception while sending or while waiting for the response ends the check with a
            ' message. Nothing is recorded in that case, so LastVrsCheck keeps its old date.
            ReqStream = HTTPupgrdReq.GetRequestStream()
            ReqStream.Write(HTTPData, 0, HTTPData.Length)
            ReqStream.Close()
            HTTPupgrdRes = CType(HTTPupgrdReq.GetResponse, HttpWebResponse)
        Catch myException As Exception
            MsgBox("You must be connected to the internet to check for upgrades.  You can also go directly to the 3D Budget website at http://www.upgrades.example to check for upgrades manually.", MsgBoxStyle.Critical, "No internet connection found")
            Exit Sub
        End Try

        'get the most current version from result & convert it to a number
        ResStream = HTTPupgrdRes.GetResponseStream()
        Dim ResReader As System.IO.StreamReader = New System.IO.StreamReader(ResStream)
        ' The whole response body is taken as the latest version string.
        Dim LatestVers As String = ResReader.ReadToEnd()
        ResReader.Close()
        HTTPupgrdRes.Close()
        Dim VersSplit() As Char = ".-".ToCharArray()  'do NOT use an empty character array (as shown in documentation)
        ' The version is split on '.' and '-' into at most three parts, which are weighted 100, 1
        ' and 0.01. Example: '2.3.1' gives 200 + 3 + 0.01 = 203.01, and '2.2.6' gives 202.06, so
        ' 2.3.1 counts as newer.
        Dim LVLst() As String = LatestVers.Split(VersSplit, 3)
        Dim LVSng As Single = CInt(LVLst(0)) * 100 + CInt(LVLst(1)) + CInt(LVLst(2)) * 0.01

        'get the user's current version & convert it to a number
        Dim AVStr As String = PublicRoutines.ReadSettingsFile("AppVers", "", 3, PublicVariables.pblConfigFile)
        ' The stored AppVers is reduced the same way, so the two numbers compare like for like.
        Dim AVLst() As String = AVStr.Split(VersSplit, 3)
        Dim AVSng As Single = CInt(AVLst(0)) * 100 + CInt(AVLst(1)) + CInt(AVLst(2)) * 0.01

        'document the version check
        PublicRoutines.UpdateSettingsFile("LastVrsCheck", "", Date.Today.ToString, 3, False, PublicVariables.pblConfigFile)

        'do the version check
        If LVSng > AVSng Then
            Dim VersMsg As String
            Dim VersTitl As String
            ' A higher first component counts as a major release and gets the paid-upgrade
            ' message. A rise only in the second or third component gets the free-upgrade message.
            If CInt(LVLst(0)) > CInt(AVLst(0)) Then
                VersMsg = "A new major release of 3D Budget has been issued (version " & LatestVers & ").  As a valued existing user of release " & AVLst(0) & ", you can purchase a license for release " & LVLst(0) & " at a discounted rate.  See our website for details.  Would you like to upgrade now?" & ControlChars.Lf & ControlChars.Lf & "Click 'Yes' to upgrade.  This will close 3D Budget and launch a web-page where you can download the latest version.  This web-page also has information about whether any free upgrades are available for your current license of release " & AVLst(0) & "."
                VersTitl = "New Major Release Available"
            Else
                VersMsg = "A free upgrade to 3D Budget version " & LatestVers & " is available.  You currently have version " & AVStr & ".  Would you like to upgrade now?" & ControlChars.Lf & ControlChars.Lf & "Click 'Yes' to upgrade.  This will close 3D Budget and launch a web-page where you can download the latest version."
                VersTitl = "FREE Upgrade Available"
            End If
            ' Only 'Yes' continues. 'No' returns with nothing changed beyond the LastVrsCheck date
            ' already written.
            If MsgBox(VersMsg, MsgBoxStyle.YesNo, VersTitl) = MsgBoxResult.Yes Then

                'get the user's license number
                Dim LicStr As String = PublicRoutines.ReadSettingsFile("License", "", 3, PublicVariables.pblConfigFile)
                ' The license is split on the same separators into at most four parts, which
                ' become the four lic values in the page address.
                Dim LicData() As String = LicStr.Split(VersSplit, 4)
                ' ReDim without Preserve empties the array, so a license with fewer than four
                ' parts is sent as four empty values. After Process.Start opens the page, End
                ' terminates the whole program at once.
                If LicData.GetUpperBound(0) < 3 Then ReDim LicData(3)

                'launch the upgrade website with the user's license numbers in the URL
                System.Diagnostics.Process.Start("http://www.upgrades.example/upgrade.shtml?lic1=" & LicData(0) & "&lic2=" & LicData(1) & "&lic3=" & LicData(2) & "&lic4=" & LicData(3))
                End

            End If

        Else

            ' Shown when the server's number is equal to or lower than the stored one.
            MsgBox("You currently have the latest version of 3D Budget.  No action needed.  3D Budget will automatically prompt you to check for upgrades once per month.", MsgBoxStyle.OkOnly, "3D Budget is up-to-date")

        End If

    End Sub

End Module
