' Stands in for SQL Server's SqlParameter: a named value (@name) handed to SQLite as it is;
' dates go as text in the form the reader parses back.
Imports Mono.Data.Sqlite

Namespace Global.System.Data.SqlClient

    Public Class SqlParameter

        Public Property ParameterName As String
        Public Property Value As Object

        Public Sub New(ByVal parameterName As String, ByVal value As Object)
            Me.ParameterName = parameterName
            Me.Value = value
        End Sub

        Friend Function ToSqlite() As SqliteParameter
            Dim v As Object = If(Value, DBNull.Value)
            If TypeOf v Is DateTime Then v = TSql.DateText(CDate(v))
            Return New SqliteParameter(ParameterName, v)
        End Function

    End Class

End Namespace
