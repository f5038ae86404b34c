' Stand-in for the ADODB / ADOX COM libraries, which do not exist on this platform.
' VersionMgmt.AllowZeroLength opens the budget file a second time, finds a column through the
' catalog and sets its "Jet OLEDB:Allow Zero Length" property. The budget files are SQLite
' databases here (see OleDb.vb), and SQLite keeps zero-length text in any column, so setting
' the property only checks that the table and column exist.
Imports Mono.Data.Sqlite

Namespace ADODB

    Public Class Connection
        Friend DataSource As String

        Public Sub Open(ByVal ConnectionString As String)
            DataSource = System.Data.OleDb.OleDbConnection.DataSourcePath(ConnectionString)
            If Not IO.File.Exists(DataSource) Then Throw New IO.FileNotFoundException("Database not found", DataSource)
        End Sub

        Public Sub Close()
        End Sub
    End Class

End Namespace

Namespace ADOX

    Public Class Catalog
        Public Property ActiveConnection As ADODB.Connection

        Public ReadOnly Property Tables(ByVal Name As String) As Table
            Get
                Return New Table(ActiveConnection.DataSource, Name)
            End Get
        End Property
    End Class

    Public Class Table
        Private ReadOnly Source As String, TableName As String

        Friend Sub New(ByVal DataSource As String, ByVal Name As String)
            Source = DataSource
            TableName = Name
        End Sub

        Public ReadOnly Property Columns(ByVal Name As String) As Column
            Get
                Using Conn As New SqliteConnection("Data Source=" & Source)
                    Conn.Open()
                    Using Cmd As New SqliteCommand("PRAGMA table_info(""" & TableName.Replace("""", """""") & """)", Conn)
                        Using Rdr = Cmd.ExecuteReader()
                            While Rdr.Read()
                                If String.Equals(Rdr.GetString(1), Name, StringComparison.OrdinalIgnoreCase) Then Return New Column
                            End While
                        End Using
                    End Using
                End Using
                Throw New ArgumentException("Column " & Name & " not found in table " & TableName)
            End Get
        End Property
    End Class

    Public Class Column
        Private ReadOnly Props As New Dictionary(Of String, [Property])(StringComparer.OrdinalIgnoreCase)

        Public ReadOnly Property Properties(ByVal Name As String) As [Property]
            Get
                If Not Props.ContainsKey(Name) Then Props(Name) = New [Property]
                Return Props(Name)
            End Get
        End Property
    End Class

    Public Class [Property]
        Public Property Value As Object
    End Class

End Namespace
