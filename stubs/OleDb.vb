' Stand-in for System.Data.OleDb with the Jet 4.0 provider (Access .mdb files), which Mono does
' not implement. Only the members the program calls are here. A budget file is an SQLite
' database, read and written through Mono.Data.Sqlite. The Jet habits the program relies on are
' reproduced: parameters bind by position (the k-th distinct @name in the text takes the k-th
' value added), #m/d/yyyy# date literals, TOP n, True stored as 1, Currency as a number rounded
' to 4 places, an empty date (DateTime.MinValue) equal to 0, results typed as Jet gives them
' (Long as Integer, Currency and SUM as Decimal, MAX of a date as a Date), and ALTER TABLE with
' several columns. Dates are stored as text yyyy-MM-dd HH:mm:ss so that they sort.
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Enum OleDbType
        [Integer] = 3
        Currency = 6
        [Date] = 7
        [Boolean] = 11
    End Enum

    Public NotInheritable Class OleDbSchemaGuid
        Public Shared ReadOnly Tables As New Guid("c8b52229-5cf3-11ce-ade5-00aa0044773d")
    End Class

    Public Class OleDbConnection
        Friend Const DateFormat As String = "yyyy-MM-dd HH:mm:ss"
        Private ReadOnly ConnString As String
        Friend Sqlite As SqliteConnection

        Public Sub New(ByVal connectionString As String)
            ConnString = connectionString
        End Sub

        ''' <summary>The file named by "Data Source" in a Jet connection string, with "\" turned into this system's separator.</summary>
        Friend Shared Function DataSourcePath(ByVal connectionString As String) As String
            For Each Part As String In connectionString.Split(";"c)
                Dim Pair() As String = Part.Split(New Char() {"="c}, 2)
                If Pair.Length = 2 AndAlso Pair(0).Trim.Equals("Data Source", StringComparison.OrdinalIgnoreCase) Then Return Pair(1).Trim.Replace("\"c, IO.Path.DirectorySeparatorChar)
            Next
            Return ""
        End Function

        Public Sub Open()
            If Sqlite IsNot Nothing Then Throw New InvalidOperationException("The connection was not closed. The connection's current state is open.")
            Dim Path As String = DataSourcePath(ConnString)
            If Not IO.File.Exists(Path) Then Throw New IO.FileNotFoundException("Could not find file '" & Path & "'.", Path)
            Sqlite = New SqliteConnection("Data Source=" & Path)
            Sqlite.Open()
        End Sub

        Public Sub Close()
            If Sqlite Is Nothing Then Exit Sub
            Sqlite.Close()
            Sqlite = Nothing
        End Sub

        Public Function BeginTransaction() As OleDbTransaction
            Return New OleDbTransaction(Sqlite.BeginTransaction())
        End Function

        ''' <summary>Only the Tables schema: one row per table whose name matches restrictions(2) when given.</summary>
        Public Function GetOleDbSchemaTable(ByVal schema As Guid, ByVal restrictions As Object()) As DataTable
            Dim Result As New DataTable("Tables")
            Result.Columns.Add("TABLE_NAME")
            Result.Columns.Add("TABLE_TYPE")
            Using Cmd As New SqliteCommand("SELECT name FROM sqlite_master WHERE type = 'table'", Sqlite), Rdr As SqliteDataReader = Cmd.ExecuteReader()
                While Rdr.Read()
                    Dim Name As String = Rdr.GetString(0)
                    If restrictions Is Nothing OrElse restrictions.Length < 3 OrElse restrictions(2) Is Nothing OrElse Name.Equals(CStr(restrictions(2)), StringComparison.OrdinalIgnoreCase) Then Result.Rows.Add(Name, "TABLE")
                End While
            End Using
            Return Result
        End Function
    End Class

    ''' <summary>SQLite's transaction belongs to the connection, so every command run on it takes part.</summary>
    Public Class OleDbTransaction
        Private ReadOnly Inner As SqliteTransaction

        Friend Sub New(ByVal Transaction As SqliteTransaction)
            Inner = Transaction
        End Sub

        Public Sub Commit()
            Inner.Commit()
        End Sub

        Public Sub Rollback()
            Inner.Rollback()
        End Sub
    End Class

    Public Class OleDbParameter
        Public ParameterName As String
        Public Value As Object
        Public OleDbType As OleDbType
    End Class

    Public Class OleDbParameterCollection
        Friend ReadOnly Items As New List(Of OleDbParameter)

        Public Function AddWithValue(ByVal parameterName As String, ByVal value As Object) As OleDbParameter
            Dim P As New OleDbParameter With {.ParameterName = parameterName, .Value = value}
            Items.Add(P)
            Return P
        End Function

        Public Sub Clear()
            Items.Clear()
        End Sub
    End Class

    Public Class OleDbCommand
        Private ReadOnly Sql As String
        Private ReadOnly Conn As OleDbConnection
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            Sql = cmdText
            Conn = connection
        End Sub

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection, ByVal transaction As OleDbTransaction)
            Me.New(cmdText, connection)
        End Sub

        Public Function ExecuteNonQuery() As Integer
            Dim Alter As Match = Regex.Match(Sql, "^\s*ALTER\s+TABLE\s+(\w+)\s+(ADD|DROP\s+COLUMN)\s+(.+)$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            If Alter.Success Then
                AlterTable(Alter.Groups(1).Value, Alter.Groups(2).Value.ToUpper = "ADD", Alter.Groups(3).Value.Split(","c))
                Return 0
            End If
            Using Cmd As SqliteCommand = Prepare()
                Return Cmd.ExecuteNonQuery()
            End Using
        End Function

        Public Function ExecuteReader(Optional ByVal behavior As CommandBehavior = CommandBehavior.Default) As OleDbDataReader
            Dim Cmd As SqliteCommand = Prepare()
            Return New OleDbDataReader(Cmd, Sql, If(behavior = CommandBehavior.CloseConnection, Conn, Nothing))
        End Function

        Public Function ExecuteScalar() As Object
            Dim Rdr As OleDbDataReader = ExecuteReader()
            Try
                If Rdr.Read() Then Return Rdr.GetValue(0) Else Return Nothing
            Finally
                Rdr.Close()
            End Try
        End Function

        ''' <summary>Rewrites the Jet SQL for SQLite and binds the parameters by position.</summary>
        Private Function Prepare() As SqliteCommand
            If Conn.Sqlite Is Nothing Then Throw New InvalidOperationException("The connection is closed.")
            Dim Names As New List(Of String)
            Dim Text As String = Regex.Replace(Sql, "@\w+", Function(M As Match)
                                                                 Dim K As Integer = Names.FindIndex(Function(N) N.Equals(M.Value, StringComparison.OrdinalIgnoreCase))
                                                                 If K < 0 Then Names.Add(M.Value) : K = Names.Count - 1
                                                                 Return "@p" & K
                                                             End Function)
            Text = Regex.Replace(Text, "#(\d{1,2})/(\d{1,2})/(\d{4})#", Function(M As Match) "'" & New Date(CInt(M.Groups(3).Value), CInt(M.Groups(1).Value), CInt(M.Groups(2).Value)).ToString(OleDbConnection.DateFormat, CultureInfo.InvariantCulture) & "'")
            Dim Top As Match = Regex.Match(Text, "^\s*SELECT\s+TOP\s+(\d+)\s", RegexOptions.IgnoreCase)
            If Top.Success Then Text = "SELECT " & Text.Substring(Top.Length) & " LIMIT " & Top.Groups(1).Value
            If Names.Count > Parameters.Items.Count Then Throw New InvalidOperationException("No value given for one or more required parameters.")
            Dim Cmd As New SqliteCommand(Text, Conn.Sqlite)
            For K As Integer = 0 To Names.Count - 1
                Cmd.Parameters.AddWithValue("@p" & K, JetValue(Parameters.Items(K)))
            Next
            Return Cmd
        End Function

        Private Shared Function JetValue(ByVal P As OleDbParameter) As Object
            Dim V As Object = P.Value
            If V Is Nothing OrElse V Is DBNull.Value Then Return DBNull.Value
            Select Case P.OleDbType
                Case OleDbType.Integer : V = CInt(V)
                Case OleDbType.Currency : V = CDec(V)
                Case OleDbType.Boolean : V = CBool(V)
                Case OleDbType.Date : V = CDate(V)
            End Select
            If TypeOf V Is Boolean Then Return If(CBool(V), 1, 0)
            If TypeOf V Is Decimal Then Return CDbl(Math.Round(CDec(V), 4))
            If TypeOf V Is Date Then
                If CDate(V) = Date.MinValue Then Return 0
                Return CDate(V).ToString(OleDbConnection.DateFormat, CultureInfo.InvariantCulture)
            End If
            Return V
        End Function

        ''' <summary>
        ''' Jet adds or drops several columns in one statement and adds NOT NULL columns to tables
        ''' that hold rows; SQLite takes one column per statement and needs a default for NOT NULL.
        ''' SQLite also keeps at least one column, so a table losing all of them keeps a filler
        ''' column until columns are added again.
        ''' </summary>
        Private Sub AlterTable(ByVal Table As String, ByVal Add As Boolean, ByVal Columns() As String)
            Const Filler As String = "Jet_NoColumns"
            If Not Add AndAlso Columns.Length >= CInt(Scalar("SELECT COUNT(*) FROM pragma_table_info('" & Table & "')")) Then Run("ALTER TABLE " & Table & " ADD COLUMN " & Filler & " INT")
            For Each Column As String In Columns
                Column = Column.Trim
                If Add Then
                    If Regex.IsMatch(Column, "NOT\s+NULL", RegexOptions.IgnoreCase) AndAlso Not Regex.IsMatch(Column, "\sDEFAULT\s", RegexOptions.IgnoreCase) Then
                        Dim ColType As String = Column.Split()(1).ToLower
                        Column &= " DEFAULT " & If(ColType.Contains("char") OrElse ColType = "text", "''", If(ColType.Contains("date"), "'1899-12-30 00:00:00'", "0"))
                    End If
                    Run("ALTER TABLE " & Table & " ADD COLUMN " & Column)
                Else
                    Run("ALTER TABLE " & Table & " DROP COLUMN " & Column)
                End If
            Next
            If Add AndAlso CInt(Scalar("SELECT COUNT(*) FROM pragma_table_info('" & Table & "') WHERE name = '" & Filler & "'")) > 0 Then Run("ALTER TABLE " & Table & " DROP COLUMN " & Filler)
        End Sub

        Private Sub Run(ByVal Text As String)
            Using Cmd As New SqliteCommand(Text, Conn.Sqlite)
                Cmd.ExecuteNonQuery()
            End Using
        End Sub

        Private Function Scalar(ByVal Text As String) As Object
            Using Cmd As New SqliteCommand(Text, Conn.Sqlite)
                Return Cmd.ExecuteScalar()
            End Using
        End Function
    End Class

    Public Class OleDbDataReader
        Private ReadOnly Cmd As SqliteCommand
        Private ReadOnly Rdr As SqliteDataReader
        Private ReadOnly CloseConn As OleDbConnection
        ' The function that starts each item of the select list (SUM, MAX, COUNT ...), or "".
        Private ReadOnly Funcs As New List(Of String)

        Friend Sub New(ByVal Command As SqliteCommand, ByVal Sql As String, ByVal ConnToClose As OleDbConnection)
            Cmd = Command
            Rdr = Command.ExecuteReader()
            CloseConn = ConnToClose
            Dim SelectList As Match = Regex.Match(Sql, "^\s*SELECT\s(.*?)\sFROM\s", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            For Each Item As String In SelectList.Groups(1).Value.Split(","c)
                Funcs.Add(Regex.Match(Item, "^\s*(\w+)\s*\(").Groups(1).Value.ToUpper)
            Next
        End Sub

        Public Function Read() As Boolean
            Return Rdr.Read()
        End Function

        ''' <summary>The value typed as Jet gives it: Long as Integer, Currency and SUM as Decimal, MAX or MIN of a date as a Date.</summary>
        Public Function GetValue(ByVal i As Integer) As Object
            Dim V As Object = Rdr.GetValue(i)
            Dim Func As String = If(i < Funcs.Count, Funcs(i), "")
            If V Is DBNull.Value Then Return V
            If Func = "SUM" OrElse TypeOf V Is Double Then Return Math.Round(Convert.ToDecimal(V), 4)
            If TypeOf V Is Long Then Return CInt(V)
            Dim D As Date
            If (Func = "MAX" OrElse Func = "MIN") AndAlso TypeOf V Is String AndAlso Date.TryParseExact(CStr(V), OleDbConnection.DateFormat, CultureInfo.InvariantCulture, DateTimeStyles.None, D) Then Return D
            Return V
        End Function

        Public Function GetString(ByVal i As Integer) As String
            Return Rdr.GetString(i)
        End Function

        Public Function GetBoolean(ByVal i As Integer) As Boolean
            Return CBool(GetValue(i))
        End Function

        Public Function GetDateTime(ByVal i As Integer) As Date
            Return CDate(GetValue(i))
        End Function

        Public Function IsDBNull(ByVal i As Integer) As Boolean
            Return Rdr.IsDBNull(i)
        End Function

        Public Sub Close()
            Rdr.Close()
            Cmd.Dispose()
            If CloseConn IsNot Nothing Then CloseConn.Close()
        End Sub
    End Class

End Namespace
