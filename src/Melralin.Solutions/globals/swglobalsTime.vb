Imports System.Configuration
Imports System.Data.SqlClient
Imports System.Net.Sockets
Imports Melralin.Solutions.swdbhelper

Namespace Global.Melralin.Solutions.globals

    Partial Public Module swglobals

        ' Stands in for the setter of Microsoft.VisualBasic.DateAndTime.TimeOfDay, which Mono
        ' refuses (the machine clock is a device): setting keeps the program's offset from the
        ' machine's time and never sets the machine clock; getting applies that offset.
        Public Property TimeOfDay As Date
            Get
                Dim ticks As Long = (DateTime.Now.TimeOfDay + gTimeOfDayOffset).Ticks Mod TimeSpan.TicksPerDay
                If ticks < 0 Then ticks += TimeSpan.TicksPerDay
                Return New Date(ticks)
            End Get
            Set(ByVal value As Date)
                gTimeOfDayOffset = value.TimeOfDay - DateTime.Now.TimeOfDay
            End Set
        End Property

        ' The database server's time of day, "HH:mm:ss".
        Public Function GetServerTime() As String
            Dim dr As SqlDataReader = dbHelper.ExecuteReader(gDBConnection1, CommandType.Text, "select getdate()")
            Dim serverTime As Date
            If dr.Read Then serverTime = dtNullToEmpty(dr(0))
            dr.Close()
            Return serverTime.ToString("HH:mm:ss")
        End Function

        ' The setting TimeServerHost, read on first use (Mono cannot reload a changed setting).
        Public gTimeServerHost As String

        ''' <summary>
        ''' The time (UTC) from a TIME protocol server (RFC 868): it sends the seconds since epoch as
        ''' 4 bytes, most significant first. The setting TimeServerHost maps a server name to
        ''' another address, as "name=address:port"; any other name is used as given, on port 37.
        ''' </summary>
        Public Function getTime(ByVal server As String, ByVal ticksPerSecond As Long, ByVal epoch As Date) As Date
            Dim host As String = server
            Dim port As Integer = 37
            If gTimeServerHost Is Nothing Then gTimeServerHost = ConfigurationManager.AppSettings("TimeServerHost")
            Dim mapping As String = gTimeServerHost
            If mapping <> "" AndAlso mapping.StartsWith(server & "=", StringComparison.OrdinalIgnoreCase) Then
                Dim target As String() = mapping.Substring(server.Length + 1).Split(":"c)
                host = target(0)
                If target.Length > 1 Then port = CInt(target(1))
            End If
            Dim seconds As Long
            Using client As New TcpClient(host, port)
                client.ReceiveTimeout = 10000
                Dim stream As NetworkStream = client.GetStream()
                For i As Integer = 1 To 4
                    Dim b As Integer = stream.ReadByte()
                    If b < 0 Then Throw New IO.EndOfStreamException("The time server sent fewer than 4 bytes.")
                    seconds = seconds * 256 + b
                Next
            End Using
            Return epoch.AddTicks(seconds * ticksPerSecond)
        End Function

        ''' <summary>
        ''' False when any two of the time server's time, the database's time and the program's time
        ''' of day are 5 or more seconds apart.
        ''' </summary>
        Public Function CheckIfSync(ByVal ticksPerSecond As Long, ByVal epoch As Date) As Boolean
            Dim utcOffset As TimeSpan = DateTime.Now.ToUniversalTime() - DateTime.Now
            Dim nistTime As TimeSpan = getTime("time-b.nist.gov", ticksPerSecond, epoch).Subtract(utcOffset).TimeOfDay
            Dim dbTime As TimeSpan = CDate(GetServerTime()).TimeOfDay
            Dim localTime As TimeSpan = TimeOfDay.TimeOfDay
            Return SecondsApart(nistTime, dbTime) < 5 AndAlso SecondsApart(nistTime, localTime) < 5 AndAlso SecondsApart(dbTime, localTime) < 5
        End Function

        ' Seconds between two times of day, across midnight the short way.
        Private Function SecondsApart(ByVal a As TimeSpan, ByVal b As TimeSpan) As Double
            Dim d As Double = Math.Abs((a - b).TotalSeconds)
            Return Math.Min(d, 86400 - d)
        End Function

    End Module

End Namespace
