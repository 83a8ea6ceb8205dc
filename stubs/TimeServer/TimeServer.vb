' Stand-in for the NIST time server (time-b.nist.gov): a loopback TCP server speaking the
' RFC 868 TIME protocol. Each connection gets the current UTC time as 4 bytes, big-endian,
' unsigned seconds since 1900-01-01 00:00:00 UTC, and is then closed. Run as a program
' (TimeServer.exe port) it serves until stopped; the tests start it with TimeServer.Start.
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

Namespace TimeServer

    Public Class TimeServer

        Private ReadOnly _listener As TcpListener

        Private Sub New(ByVal port As Integer)
            _listener = New TcpListener(IPAddress.Loopback, port)
        End Sub

        ' The port listened on (useful when started on port 0).
        Public ReadOnly Property Port As Integer
            Get
                Return CType(_listener.LocalEndpoint, IPEndPoint).Port
            End Get
        End Property

        Public Shared Function Start(ByVal port As Integer) As TimeServer
            Dim server As New TimeServer(port)
            server._listener.Start()
            Dim t As New Thread(AddressOf server.Serve)
            t.IsBackground = True
            t.Start()
            Return server
        End Function

        Public Shared Sub Main(ByVal args As String())
            Start(CInt(args(0)))
            Thread.Sleep(Timeout.Infinite)
        End Sub

        Public Sub [Stop]()
            _listener.Stop()
        End Sub

        Private Sub Serve()
            Do
                Dim client As TcpClient
                Try
                    client = _listener.AcceptTcpClient()
                Catch ex As Exception
                    Exit Do ' stopped
                End Try
                Using client
                    Dim seconds As Long = CLng(Math.Floor((DateTime.UtcNow - New DateTime(1900, 1, 1, 0, 0, 0, DateTimeKind.Utc)).TotalSeconds)) And &HFFFFFFFFL
                    Dim data As Byte() = {CByte(seconds >> 24), CByte((seconds >> 16) And &HFF), CByte((seconds >> 8) And &HFF), CByte(seconds And &HFF)}
                    Try
                        client.GetStream().Write(data, 0, 4)
                    Catch ex As Exception
                        ' the client went away
                    End Try
                End Using
            Loop
        End Sub

    End Class

End Namespace
