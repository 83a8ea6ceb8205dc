' Stands in for SQL Server's SqlCommand: runs a T-SQL batch statement by statement on the connection's
' SQLite database, IF [NOT] EXISTS and BEGIN ... END evaluated here, rows affected counted as SQL Server
' counts them (INSERT, UPDATE and DELETE summed over the batch; -1 when none ran).
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.SqlClient

    Public Class SqlCommand
        Implements IDisposable

        Public Property Connection As SqlConnection
        Public Property CommandText As String = ""
        Public ReadOnly Property Parameters As New List(Of SqlParameter)

        Private _literals As List(Of String)
        Private _parts As List(Of String)
        Private _next As Integer
        Private _rows As Integer
        Private _wantReader As Boolean
        Private _reader As SqliteDataReader

        Public Sub New(ByVal cmdText As String, ByVal connection As SqlConnection)
            CommandText = cmdText
            Me.Connection = connection
        End Sub

        Public Function ExecuteNonQuery() As Integer
            Run(False)
            Return _rows
        End Function

        Public Function ExecuteReader() As SqlDataReader
            Run(True)
            Return New SqlDataReader(_reader)
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub

        Private Sub Run(ByVal wantReader As Boolean)
            If Connection Is Nothing OrElse Connection.State <> ConnectionState.Open Then Throw New InvalidOperationException("ExecuteReader requires an open and available Connection. The connection's current state is closed.")
            _literals = New List(Of String)
            _parts = TSql.Split(TSql.Mask(CommandText, _literals))
            _next = 0
            _rows = -1
            _wantReader = wantReader
            _reader = Nothing
            While _next < _parts.Count
                RunUnit(True)
            End While
        End Sub

        ' One statement, or IF with the unit after it, or BEGIN ... END; run is False inside an IF whose
        ' condition failed (the units are passed over).
        Private Sub RunUnit(ByVal run As Boolean)
            Dim s As String = _parts(_next)
            _next += 1
            Dim word As String = FirstWord(s)
            If word = "if" Then
                RunUnit(run AndAlso Test(s.Substring(2)))
            ElseIf word = "begin" Then
                While _next < _parts.Count AndAlso FirstWord(_parts(_next)) <> "end"
                    RunUnit(run)
                End While
                _next += 1
            ElseIf run Then
                RunStatement(s, word)
            End If
        End Sub

        Private Shared Function FirstWord(ByVal s As String) As String
            Return Regex.Match(s, "^\w+").Value.ToLower
        End Function

        Private Sub RunStatement(ByVal s As String, ByVal word As String)
            Select Case word
                ' USE is skipped, so the connection's SQLite database stays current, whereas SQL
                ' Server switches to the named database.
                Case "use"
                    Return
                Case "set"
                    Connection.RowCount = CInt(Regex.Match(s, "-?\d+").Value)
                    Return
                Case "sp_attach_db", "sp_detach_db"
                    Dim args() As String = s.Substring(word.Length).Split(","c).Select(Function(a) TSql.Unmask(a.Trim, _literals).Trim("'"c).Replace("''", "'")).ToArray
                    If word = "sp_attach_db" Then Connection.AttachDb(args(0), args(1)) Else Connection.DetachDb(args(0))
                    Return
            End Select
            Dim cmd As SqliteCommand = Sqlite(s)
            ' Only the first SELECT of the batch feeds the reader. Later ones run through
            ' ExecuteNonQuery and their rows are dropped, whereas SqlClient returns each result
            ' set in turn through NextResult.
            If word = "select" AndAlso _wantReader AndAlso _reader Is Nothing Then
                _reader = cmd.ExecuteReader()
                Return
            End If
            Using cmd
                Dim n As Integer = cmd.ExecuteNonQuery()
                If word <> "select" Then _rows = Math.Max(_rows, 0) + n
            End Using
        End Sub

        Private Function Test(ByVal condition As String) As Boolean
            Using cmd As SqliteCommand = Sqlite("select case when " & condition & " then 1 else 0 end")
                Return CLng(cmd.ExecuteScalar()) = 1
            End Using
        End Function

        ' The masked statement translated, its literals restored and the parameters bound.
        Private Function Sqlite(ByVal s As String) As SqliteCommand
            For Each m As Match In Regex.Matches(s, "\b(\w+)\.(dbo)?\.\w", RegexOptions.IgnoreCase)
                Connection.Follow(m.Groups(1).Value)
            Next
            Dim cmd As New SqliteCommand(TSql.Unmask(TSql.Translate(s, Connection.RowCount), _literals), Connection.Inner)
            For Each p As SqlParameter In Parameters
                cmd.Parameters.Add(p.ToSqlite())
            Next
            Return cmd
        End Function

    End Class

End Namespace
