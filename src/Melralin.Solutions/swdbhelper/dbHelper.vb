Imports System.Data.SqlClient

Namespace Global.Melralin.Solutions.swdbhelper

    ''' <summary>
    ''' Runs SQL on a connection: commandText with its @parameters.
    ''' </summary>
    Public Class dbHelper

        ' When set, a closed connection is opened again before a command runs (setting KeepAlive).
        Public Shared bAlwaysReconnect As Boolean

        Public Shared Function ExecuteReader(ByVal connection As SqlConnection, ByVal commandType As CommandType, ByVal commandText As String, ByVal ParamArray commandParameters As SqlParameter()) As SqlDataReader
            Return PrepareCommand(connection, commandType, commandText, commandParameters).ExecuteReader()
        End Function

        Public Shared Function ExecuteNonQuery(ByVal connection As SqlConnection, ByVal commandType As CommandType, ByVal commandText As String, ByVal ParamArray commandParameters As SqlParameter()) As Integer
            Return PrepareCommand(connection, commandType, commandText, commandParameters).ExecuteNonQuery()
        End Function

        Private Shared Function PrepareCommand(ByVal connection As SqlConnection, ByVal commandType As CommandType, ByVal commandText As String, ByVal commandParameters As SqlParameter()) As SqlCommand
            If bAlwaysReconnect AndAlso connection.State <> ConnectionState.Open Then connection.Open()
            Dim cmd As New SqlCommand(commandText, connection)
            cmd.CommandType = commandType
            For Each p As SqlParameter In commandParameters
                cmd.Parameters.Add(p)
            Next
            Return cmd
        End Function

    End Class

End Namespace
