' Shows a terms page in the form's browser control and, when the select button is clicked, reports
' acceptance to a web service, then marks the local setting and closes. LoadComplete maximizes the
' window and starts navigation. btnSelect_Click posts the provider id through getPostResponse,
' which signals success with its Boolean and returns the response or error text through its ByRef
' argument. The database update always comes after the post attempt.
Imports System.IO
Imports System.Net
Imports System.Text


Public Class TermsOfServiceViewer
    Inherits Melralin.Solutions.swfrmStandard.swfrmStandard

    Dim bLoadComplete As Boolean
    Dim currIndex As Integer
    Dim CurrPageCount As Integer
    Dim MaxPageCount As Integer

    Dim aAnnouncementIDs As New ArrayList
    Dim aAnnouncementLinks As New ArrayList
    Dim aAnnouncementHideFlag As New ArrayList
    Dim startupScreen As String
    Dim url As String

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Public Overrides Function LoadComplete(ByVal bnew As Boolean) As Boolean

        Me.WindowState = FormWindowState.Maximized

        Dim url As String = "http://www.terms.example/TermsOfService/TOS.htm"
        Me.wB.Navigate(url)
        Me.bLoadComplete = True

    End Function

    Private Sub btnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect.Click
        Dim strupdatequery As String = ""
        Dim strChecked As String = "true"
        Dim strParams As String = ""
        Dim strResult As String = ""
        Dim strCCSynch As String = ""
        Dim strURL As String = "http://sync.example/sync/kiosk.asmx/UpdateTOS"

        Try
            strParams = "ProviderId=" + melralin.solutions.globals.swglobals.gWebServiceProviderId.ToString()
            ' And rather than AndAlso evaluates both sides, but result is never Nothing here
            ' because getPostResponse assigns it on both paths.
            If (getPostResponse(strURL, strParams, strResult) = True And strResult.Contains("***Success***")) Then
                strCCSynch = strResult
            Else
                ' With debug level 0, a failed post or an exception shows nothing and falls
                ' through to the database update and close. Only a nonzero level shows the message
                ' and stops.
                If (melralin.solutions.globals.swglobals.gSystemDebugLevel <> 0) Then
                    MessageBox.Show("WebRequest Result: " + strResult)
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            If (melralin.solutions.globals.swglobals.gSystemDebugLevel <> 0) Then
                MessageBox.Show(ex.ToString())
                Exit Sub
            End If
        End Try

        ' update system settings so we aren't asking again
        strupdatequery = " UPDATE system_settings SET tos_updated = 'Y' "
        ' The statement has no WHERE clause, so it sets tos_updated to 'Y' on every row of
        ' system_settings.
        melralin.solutions.swdbhelper.dbHelper.ExecuteNonQuery(melralin.solutions.globals.swglobals.gDBConnection1, CommandType.Text, strupdatequery)

        Me.Close()
    End Sub


    Function getPostResponse(ByVal requestURL As String, ByVal parameters As String, ByRef result As String) As Boolean

        Dim response As String

        Try
            ' ServicePointManager is process-wide, so this setting also applies to later requests
            ' elsewhere in the program.
            ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12

            Dim request As WebRequest = WebRequest.Create(requestURL)
            request.Method = "POST"
            request.Timeout = 240000 '4 minutes
            ' The empty proxy makes the request connect directly instead of going through the
            ' system proxy.
            request.Proxy = System.Net.GlobalProxySelection.GetEmptyWebProxy()

            Dim byteArray As Byte() = Encoding.UTF8.GetBytes(parameters)

            request.ContentType = "application/x-www-form-urlencoded"
            ' The length is the UTF-8 byte count, not the character count, so multibyte characters
            ' are measured correctly.
            request.ContentLength = byteArray.Length

            Dim dataStream As Stream = request.GetRequestStream()
            dataStream.Write(byteArray, 0, byteArray.Length)
            dataStream.Close()

            Dim oResponse As System.Net.WebResponse = request.GetResponse()
            dataStream = oResponse.GetResponseStream()
            Dim reader As StreamReader = New StreamReader(dataStream)

            response = reader.ReadToEnd()
            reader.Close()
            dataStream.Close()

        Catch ex As Exception

            result = "Error on web service request: " & ex.ToString()
            Return False

        End Try

        ' This line is reached only when no exception occurred, so response has been assigned.
        result = response

        Return True
    End Function

    Public Event Populate()

End Class
