''' <summary>
''' The start behind the licence check.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub StartReachesMainWindowWithSettingsLoaded()
        ' After the start the tab window is open, the patient summary setting is loaded, and
        ' custom.dct exists beside the program.
        Dim main = StartProgram()
        Assert.NotNull(swglobals.gMdiMainTab)
        Assert.True(main.MdiChildren.OfType(Of chirowrite.mdiTabWindow)().Any())
        Assert.True(swglobals.gDisplayPatientSummary)
        Assert.True(File.Exists(Path.Combine(Application.StartupPath, "custom.dct")))
        main.Dispose()
    End Sub

End Class
