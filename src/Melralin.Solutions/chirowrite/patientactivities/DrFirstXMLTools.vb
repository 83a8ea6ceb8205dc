Imports System.Security.Cryptography
Imports System.Text
Imports Melralin.Solutions.globals

Namespace Global.Melralin.Solutions.chirowrite.patientactivities

    ''' <summary>
    ''' Builds the signed address that opens the Rcopia portal with the practice's settings
    ''' (MU_setup, loaded by ApplicationInit.InitCertifiedSettings).
    ''' </summary>
    Public Class DrFirstXMLTools

        ''' <summary>
        ''' Sets gRcopiaURL to the portal's address, the rcopia_app setting. The arguments of the
        ''' one caller, (1, False), choose that address; no other is used.
        ''' </summary>
        Public Sub getRcopiaURL(ByVal arg1 As Integer, ByVal arg2 As Boolean)
            swglobals.gRcopiaURL = swglobals.gRcopiaApp
        End Sub

        ''' <summary>
        ''' The launch query string: the practice's Rcopia settings, the screen to open, the
        ''' time in UTC, then the patient (when given), limp_mode and skip_auth.
        ''' </summary>
        Public Function getLaunchString(ByVal patientExternalId As String, ByVal startupScreen As String, ByVal limpMode As String, ByVal skipAuth As String) As String
            Dim s As String
            s = "rcopia_portal_system_name=" & Uri.EscapeDataString(swglobals.gRcopiaPortalSystemName)
            s &= "&rcopia_practice_user_name=" & Uri.EscapeDataString(swglobals.gRcopiaPracticeUserName)
            s &= "&rcopia_user_id=" & Uri.EscapeDataString(swglobals.gRcopiaUserID)
            s &= "&rcopia_user_external_id=" & Uri.EscapeDataString(swglobals.gRcopiaUserExternalID)
            s &= "&service=rcopia&action=login&startup_screen=" & Uri.EscapeDataString(startupScreen)
            s &= "&time=" & DateTime.UtcNow.ToString("yyyyMMddHHmmss")
            If patientExternalId <> "" Then s &= "&rcopia_patient_external_id=" & Uri.EscapeDataString(patientExternalId)
            s &= "&limp_mode=" & limpMode & "&skip_auth=" & skipAuth
            Return s
        End Function

        ''' <summary>
        ''' Appends the keyed hash: "&amp;MAC=" and the uppercase hex MD5 of the string followed by
        ''' the secret key.
        ''' </summary>
        Public Function addMacToString(ByVal s As String, ByVal secretKey As String) As String
            Dim hash As Byte()
            Using md5Hash As MD5 = MD5.Create()
                hash = md5Hash.ComputeHash(Encoding.UTF8.GetBytes(s & secretKey))
            End Using
            Return s & "&MAC=" & BitConverter.ToString(hash).Replace("-", "")
        End Function

    End Class

End Namespace
