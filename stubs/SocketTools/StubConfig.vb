' Helper for the stand-ins (not a vendor type): reads an appSettings value from the running
' program's .config file (stubs.dll does not reference System.Configuration).
Imports System.Xml

Friend Module StubConfig

    ' Returns the value of <add key="key" value="..."/> under appSettings, or Nothing.
    Friend Function AppSetting(ByVal key As String) As String
        Dim file As String = AppDomain.CurrentDomain.SetupInformation.ConfigurationFile
        If String.IsNullOrEmpty(file) OrElse Not IO.File.Exists(file) Then Return Nothing
        Dim doc As New XmlDocument
        doc.Load(file)
        For Each node As XmlElement In doc.SelectNodes("/configuration/appSettings/add")
            If node.GetAttribute("key") = key Then Return node.GetAttribute("value")
        Next
        Return Nothing
    End Function

End Module
