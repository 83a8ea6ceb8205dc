' Stands in for the vendor's licence server, which cannot be had here. It answers as a server that
' holds no registration for this installation: it accepts no key and issues none.
Namespace LicenceServer

    Public Class LicenceServerClient

        ' Whether the server accepts the key for these registration details.
        Public Function ValidateKey(ByVal firstName As String, ByVal lastName As String, ByVal address1 As String, ByVal licenceKey As String, ByVal server As String) As Boolean
            Return False
        End Function

        ' The key the server issues for these details, or Nothing when it refuses.
        Public Function RequestKey(ByVal providerName As String, ByVal firstName As String, ByVal lastName As String, ByVal address1 As String, ByVal address2 As String, ByVal city As String, ByVal state As String, ByVal zip As String, ByVal phone As String, ByVal email As String) As String
            Return Nothing
        End Function

    End Class

End Namespace
