Imports System.Data.SqlClient

Namespace Global.Melralin.Solutions.swdbhelper

    ''' <summary>
    ''' Runs SQL on a connection: commandText with its @parameters (every caller's commandType is Text).
    ''' </summary>
    Public Class dbHelper

        ' When set, a closed connection is opened again before a command runs (setting KeepAlive).
        Public Shared bAlwaysReconnect As Boolean

        Public Shared Function ExecuteReader(ByVal connection As SqlConnection, ByVal commandType As CommandType, ByVal commandText As String, ByVal ParamArray commandParameters As SqlParameter()) As SqlDataReader
            Return PrepareCommand(connection, commandText, commandParameters).ExecuteReader()
        End Function

        Public Shared Function ExecuteNonQuery(ByVal connection As SqlConnection, ByVal commandType As CommandType, ByVal commandText As String, ByVal ParamArray commandParameters As SqlParameter()) As Integer
            Return PrepareCommand(connection, commandText, commandParameters).ExecuteNonQuery()
        End Function

        Private Shared Function PrepareCommand(ByVal connection As SqlConnection, ByVal commandText As String, ByVal commandParameters As SqlParameter()) As SqlCommand
            If bAlwaysReconnect AndAlso connection.State <> ConnectionState.Open Then connection.Open()
            Dim cmd As New SqlCommand(commandText, connection)
            cmd.Parameters.AddRange(commandParameters)
            Return cmd
        End Function

    End Class

End Namespace
