' Stand-in for SocketTools.FtpClient (SocketTools FTP component). Transfers go through .NET's
' WebRequest (FtpWebRequest for ftp://, FileWebRequest for file://). The appSettings key
' "FtpHostMap" maps host names to locations on this machine:
'   "ftp.vendor.example=file:///srv/codes/;other.host=ftp://127.0.0.1:2121/"
' An unmapped host cannot be reached. No licence logic.
Imports System.IO
Imports System.Net

Namespace SocketTools

    Public Class FtpClient

        Public Enum FtpOptions
            FTP_OPTION_KEEPALIVE = 1
        End Enum

        Public Enum FtpFileType
            FTP_TRANSFER_TYPE_BINARY = 2
        End Enum

        Public Property HostName As String
        Public Property UserName As String
        Public Property Password As String
        Public Property Secure As Boolean
        ' Seconds.
        Public Property Timeout As Integer
        Public Property Options As FtpOptions
        Public Property FileType As FtpFileType
        ''' <summary>
        ''' Holds .NET exception messages or the two texts set here, not the SocketTools component's
        ''' own error descriptions.
        ''' </summary>
        Public Property LastErrorString As String = ""

        Private _root As Uri

        Public Function Initialize(ByVal licenseKey As String) As Boolean
            Return True
        End Function

        Public Function Connect() As Boolean
            _root = Nothing
            Dim location As String = MappedLocation(HostName)
            If location Is Nothing Then
                LastErrorString = "Unable to resolve host name " & HostName
                Return False
            End If
            Try
                Dim root As New Uri(If(location.EndsWith("/"), location, location & "/"))
                If root.IsFile Then
                    If Not Directory.Exists(root.LocalPath) Then Throw New DirectoryNotFoundException("Directory not found: " & root.LocalPath)
                Else
                    Dim req As FtpWebRequest = CreateRequest(root)
                    req.Method = WebRequestMethods.Ftp.ListDirectory
                    req.GetResponse().Close()
                End If
                _root = root
                Return True
            Catch ex As Exception
                LastErrorString = ex.Message
                Return False
            End Try
        End Function

        Public Function GetFile(ByVal localFile As String, ByVal remoteFile As String) As Boolean
            If _root Is Nothing Then
                LastErrorString = "Not connected to a server"
                Return False
            End If
            Try
                Dim req As WebRequest = CreateRequest(New Uri(_root, remoteFile))
                If TypeOf req Is FtpWebRequest Then req.Method = WebRequestMethods.Ftp.DownloadFile
                Using resp As WebResponse = req.GetResponse(), src As Stream = resp.GetResponseStream(), dst As New FileStream(localFile, FileMode.Create)
                    src.CopyTo(dst)
                End Using
                Return True
            Catch ex As Exception
                LastErrorString = ex.Message
                Return False
            End Try
        End Function

        ''' <summary>
        ''' This only forgets the root, since each transfer opens its own WebRequest, whereas the
        ''' SocketTools component closes its server connection here.
        ''' </summary>
        Public Sub Disconnect()
            _root = Nothing
        End Sub

        Private Function CreateRequest(ByVal uri As Uri) As WebRequest
            Dim req As WebRequest = WebRequest.Create(uri)
            If Timeout > 0 Then req.Timeout = Timeout * 1000
            Dim ftp As FtpWebRequest = TryCast(req, FtpWebRequest)
            If ftp IsNot Nothing Then
                ftp.Credentials = New NetworkCredential(UserName, Password)
                ftp.EnableSsl = Secure
                ftp.KeepAlive = (Options And FtpOptions.FTP_OPTION_KEEPALIVE) <> 0
                ftp.UseBinary = (FileType = FtpFileType.FTP_TRANSFER_TYPE_BINARY)
            End If
            Return req
        End Function

        Private Shared Function MappedLocation(ByVal host As String) As String
            For Each pair As String In If(StubConfig.AppSetting("FtpHostMap"), "").Split(";"c)
                Dim i As Integer = pair.IndexOf("="c)
                If i > 0 AndAlso String.Equals(pair.Substring(0, i).Trim(), host, StringComparison.OrdinalIgnoreCase) Then Return pair.Substring(i + 1).Trim()
            Next
            Return Nothing
        End Function

    End Class

End Namespace
