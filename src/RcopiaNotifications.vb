Imports melralin.solutions.globals
Public Class RcopiaNotifications

    Private startupScreen As String
    Dim rTool As New melralin.solutions.chirowrite.patientactivities.DrFirstXMLTools
    Dim url As String
    Dim launchQuery As String

    Public Sub New(ByVal screen As String)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        startupScreen = screen

    End Sub

    Public Overrides Function LoadComplete(ByVal bnew As Boolean) As Boolean

        rTool.getRcopiaURL(1, False)
        url = swglobals.gRcopiaURL

        ' The launch string is signed with gRcopiaSecretKey and sent as the query part after "?"
        ' on the base address.
        launchQuery = rTool.addMacToString(rTool.getLaunchString("", startupScreen, "y", "n"), swglobals.gRcopiaSecretKey)

        url &= "?" & launchQuery
        wB.Navigate(url)

    End Function

End Class
