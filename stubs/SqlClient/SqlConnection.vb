' Stands in for SQL Server's SqlConnection: the server is a folder of SQLite files (Mono.Data.Sqlite).
' "Data Source" is the folder, "Initial Catalog" the database; other keys are ignored. The folder's
' master.db holds the catalogue sysdatabases(name, filename): made on the first open from the folder's
' *.db files (filenames relative to the folder), then changed only by sp_attach_db / sp_detach_db.
Imports System.IO
Imports Mono.Data.Sqlite

Namespace Global.System.Data.SqlClient

    Public Class SqlConnection
        Implements IDisposable

        Private _conn As SqliteConnection
        Private ReadOnly _attached As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        Friend RowCount As Integer

        Public Property ConnectionString As String = ""

        Public Sub New()
        End Sub

        Public Sub New(ByVal connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        Public ReadOnly Property State As ConnectionState
            Get
                Return If(_conn Is Nothing, ConnectionState.Closed, ConnectionState.Open)
            End Get
        End Property

        Friend ReadOnly Property Inner As SqliteConnection
            Get
                Return _conn
            End Get
        End Property

        Private Function Key(ByVal name As String) As String
            For Each part As String In ConnectionString.Split(";"c)
                Dim kv() As String = part.Split("="c)
                ' Only the exact keys Data Source and Initial Catalog are read here, and a part
                ' whose value itself holds an = is skipped. SqlClient also accepts synonyms such
                ' as Server and Database, and it throws for a keyword it does not know; here such
                ' keys just give an empty string.
                If kv.Length = 2 AndAlso kv(0).Trim.Equals(name, StringComparison.OrdinalIgnoreCase) Then Return kv(1).Trim
            Next
            Return ""
        End Function

        Friend ReadOnly Property Folder As String
            Get
                Return Key("Data Source").Replace("\", "/")
            End Get
        End Property

        Friend ReadOnly Property Database As String
            Get
                Return Key("Initial Catalog")
            End Get
        End Property

        Public Sub Open()
            ' Calling Open on a connection that is already open opens a second SQLite connection
            ' here, unlike SqlClient, which throws InvalidOperationException. Failures here are
            ' plain Exceptions with SQL Server's wording, not SqlException.
            If Not Directory.Exists(Folder) Then Throw New Exception("A network-related or instance-specific error occurred while establishing a connection to SQL Server. The server was not found or was not accessible. (" & Folder & ")")
            Dim dbs As Dictionary(Of String, String) = Catalogue()
            Dim file As String = Nothing
            If Not dbs.TryGetValue(Database, file) OrElse Not IO.File.Exists(file) Then Throw New Exception("Cannot open database """ & Database & """ requested by the login. The login failed.")
            _conn = New SqliteConnection("Data Source=" & file & ";FailIfMissing=True;Journal Mode=WAL")
            _conn.Open()
            Run(_conn, "PRAGMA busy_timeout = 10000")
            For Each db As KeyValuePair(Of String, String) In dbs
                If Not db.Key.Equals(Database, StringComparison.OrdinalIgnoreCase) AndAlso IO.File.Exists(db.Value) Then AttachFile(db.Key, db.Value)
            Next
        End Sub

        Public Sub Close()
            If _conn IsNot Nothing Then _conn.Close()
            _conn = Nothing
            _attached.Clear()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub

        Private Sub AttachFile(ByVal name As String, ByVal file As String)
            Run(_conn, "ATTACH DATABASE ? AS """ & name & """", file)
            Run(_conn, "PRAGMA """ & name & """.journal_mode = WAL")
            _attached(name) = file
        End Sub

        ' Before a statement names db..table or db.dbo.table: follow the catalogue, as SQL Server would
        ' see an attach or detach made since this connection opened.
        Friend Sub Follow(ByVal name As String)
            If name.Equals(Database, StringComparison.OrdinalIgnoreCase) Then Return
            Dim file As String = Nothing, had As String = Nothing
            Catalogue().TryGetValue(name, file)
            _attached.TryGetValue(name, had)
            If file = had Then Return
            If had IsNot Nothing Then Run(_conn, "DETACH DATABASE """ & name & """") : _attached.Remove(name)
            If file IsNot Nothing AndAlso IO.File.Exists(file) Then AttachFile(name, file)
        End Sub

        Private Function Catalogue() As Dictionary(Of String, String)
            Dim dbs As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            Using c As SqliteConnection = Master(), cmd As New SqliteCommand("select name, filename from sysdatabases", c)
                Using r As SqliteDataReader = cmd.ExecuteReader()
                    While r.Read()
                        dbs(r.GetString(0)) = Path.Combine(Folder, r.GetString(1))
                    End While
                End Using
            End Using
            Return dbs
        End Function

        Private Function Master() As SqliteConnection
            Dim c As New SqliteConnection("Data Source=" & Path.Combine(Folder, "master.db") & ";Journal Mode=WAL")
            c.Open()
            Run(c, "PRAGMA busy_timeout = 10000")
            Run(c, "create table if not exists sysdatabases (name text collate nocase primary key, filename text)")
            If Run(c, "select 1 from sysdatabases") = 0 Then
                For Each f As String In Directory.GetFiles(Folder)
                    If f.EndsWith(".db") Then Run(c, "insert into sysdatabases values (?, ?)", Path.GetFileNameWithoutExtension(f), Path.GetFileName(f))
                Next
            End If
            Return c
        End Function

        ' sp_attach_db 'name', '<mdf>', '<ldf>': the .mdf is an SQLite file here; the log is not used.
        Friend Sub AttachDb(ByVal name As String, ByVal file As String)
            file = file.Replace("\", "/")
            If Not IO.File.Exists(file) Then Throw New Exception("Unable to open the physical file """ & file & """.")
            Using c As SqliteConnection = Master()
                If Run(c, "select 1 from sysdatabases where name = ?", name) > 0 Then Throw New Exception("Database '" & name & "' already exists.")
                Run(c, "insert into sysdatabases values (?, ?)", name, Path.GetFullPath(file))
            End Using
        End Sub

        Friend Sub DetachDb(ByVal name As String)
            Using c As SqliteConnection = Master()
                If Run(c, "delete from sysdatabases where name = ?", name) = 0 Then Throw New Exception("The database '" & name & "' does not exist. Supply a valid database name.")
            End Using
        End Sub

        ' Runs sql with values for its ? marks; returns the rows changed, or for a select the rows found.
        Private Shared Function Run(ByVal c As SqliteConnection, ByVal sql As String, ByVal ParamArray values() As Object) As Integer
            Using cmd As New SqliteCommand(sql, c)
                For Each v As Object In values
                    cmd.Parameters.Add(New SqliteParameter() With {.Value = v})
                Next
                If Not sql.StartsWith("select") Then Return cmd.ExecuteNonQuery()
                Using r As SqliteDataReader = cmd.ExecuteReader()
                    Return If(r.Read(), 1, 0)
                End Using
            End Using
        End Function

    End Class

End Namespace
