Imports System.Net

''' <summary>
''' The start beyond the happy path: terms of service, automatic logoff, shutdown, About, and the
''' licence from the Help menu.
''' </summary>
Public Class StartJobsTests

    ''' <summary>
    ''' Shared because the registered creator is one shared instance; it records each address
    ''' requested under the prefix.
    ''' </summary>
    Private Shared ReadOnly PostedTo As New List(Of String)

    ' The vendor's sync service goes to a closed loopback port: the post fails without leaving the machine.
    Private Class ClosedLoopback
        Implements IWebRequestCreate
        ''' <summary>
        ''' The requested address is recorded, then swapped for loopback port 1, so the connection
        ''' is refused and the post fails as an unreachable service would.
        ''' </summary>
        Public Function Create(ByVal uri As Uri) As WebRequest Implements IWebRequestCreate.Create
            PostedTo.Add(uri.ToString())
            Return WebRequest.CreateDefault(New Uri("http://127.0.0.1:1/"))
        End Function
    End Class

    ''' <summary>
    ''' The shared constructor registers the prefix once, so every WebRequest.Create for an address
    ''' under it goes through ClosedLoopback.
    ''' </summary>
    Shared Sub New()
        WebRequest.RegisterPrefix("http://sync.example/", New ClosedLoopback)
    End Sub

    ' The start behind the licence check, with these system settings.
    Private Function Start(ByVal settings As String) As chirowrite.MainWindow
        NewDatabase()
        ' settings is the body of an UPDATE's SET clause, for example "tos_updated = null".
        Execute("update system_settings set " & settings)
        Assert.True(chirowrite.Startup.LogIn("admin", "admin"))
        Return StartBehindCheck()
    End Function

    Private Function LicenceForm(ByVal ParamArray fields As String()) As chirowrite.RequestDemoKey
        ' bCalledFromStartup is set before loading and showing.
        Dim frm As New chirowrite.RequestDemoKey With {.bCalledFromStartup = True}
        frm.LoadFromLicenceInfo(New sw.Licencing.LicenceMgr)
        frm.Show()
        ' fields are name and value pairs, searched through all child controls; an odd count makes
        ' fields(i + 1) throw.
        For i As Integer = 0 To fields.Length - 1 Step 2
            frm.Controls.Find(fields(i), True)(0).Text = fields(i + 1)
        Next
        Return frm
    End Function

    <Fact>
    Public Sub StartRefusesWithoutLicenceServerAcceptingTheKey()
        NewDatabase()
        ' A key stored in the database is not enough: the licence server never accepts it here, so
        ' the manager reports no licence and a blank type.
        Execute("update licence set licence_type = 'Standard', licence_key = 'ABCD-1234'")
        Dim licMgr As New sw.Licencing.LicenceMgr
        Assert.False(licMgr.IsLicensed())
        Assert.Equal("", licMgr.LicenceInfo.LicenceType)
        Assert.Equal("Licence key not valid", licMgr.GetLicenseStatus())
    End Sub

    <Fact>
    Public Sub RequestChecksTheDetails()
        NewDatabase()
        ' The office name is left empty, so the request stops at its first check and no key is
        ' stored.
        Dim frm = LicenceForm("txtProviderName", "", "txtFirstName", "Ann", "txtLastName", "Lee", "txtAddress1", "1 Main St", "txtPhone", "555")
        CloseMessageBoxes()
        frm.pbLicense.PerformClick()
        Assert.Equal({"'Office Name:' must have valid value."}, MessagesShown)
        Assert.Equal("", Scalar("select licence_key from licence"))
        frm.Dispose()
    End Sub

    <Theory>
    <InlineData("admin", "admin", True)>
    <InlineData("admin", "wrong", False)>
    Public Sub LogInChecksUserAndPassword(ByVal user As String, ByVal password As String, ByVal accepted As Boolean)
        NewDatabase()
        Dim frm As New chirowrite.LogIn
        frm.Show()
        frm.txtUserName.Text = user
        frm.txtPassword.Text = password
        CloseMessageBoxes()
        frm.btnOK.PerformClick()
        ' The form's DialogResult is OK only when the user and password are accepted.
        Assert.Equal(accepted, frm.DialogResult = DialogResult.OK)
        Assert.Equal(If(accepted, New String() {}, {"The user name or password is not correct."}), MessagesShown.ToArray())
        frm.Dispose()
    End Sub

    <Fact>
    Public Sub MissingDatabaseFolderFailsToOpen()
        ' A unique name under the temp folder makes sure the folder does not exist.
        swglobals.gsDBServer = Path.Combine(Path.GetTempPath(), "chirowrite-missing-" & Guid.NewGuid().ToString("N"))
        Assert.False(chirowrite.Startup.OpenDatabase())
    End Sub

    <Fact>
    Public Sub TermsAcceptedOnceThoughSyncServiceUnreachable()
        ' Debug level 0 lets the failed post go without a message, and the terms still count as
        ' accepted.
        swglobals.gSystemDebugLevel = 0
        PostedTo.Clear()
        Dim shown As Integer = 0
        Dim tmr = WhenShown(Of chirowrite.TermsOfServiceViewer)(Sub(f)
                                                                   shown += 1
                                                                   f.btnSelect.PerformClick()
                                                               End Sub)
        ' A null tos_updated makes the start show the terms, which the timer accepts.
        Dim main = Start("tos_updated = null")
        Assert.Equal("Y", Scalar("select tos_updated from system_settings"))
        ' Acceptance posts once, to UpdateTOS; the post fails at the closed port.
        Assert.Equal({"http://sync.example/sync/kiosk.asmx/UpdateTOS"}, PostedTo)
        ' A second start on the same database must not show the terms again, so shown stays 1.
        StartBehindCheck().Dispose()
        tmr.Dispose()
        Assert.Equal(1, shown)
        main.Dispose()
    End Sub

    <Fact>
    Public Sub FailedPostNotRecordedWhenDebugging()
        ' At debug level 1 the failed post shows its error, and acceptance is not recorded.
        swglobals.gSystemDebugLevel = 1
        CloseMessageBoxes()
        Dim tmr = WhenShown(Of chirowrite.TermsOfServiceViewer)(Sub(f)
                                                                   f.btnSelect.PerformClick()
                                                                   f.Close()
                                                               End Sub)
        Dim main = Start("tos_updated = null")
        tmr.Dispose()
        ' Reset before the asserts, so a failure cannot leave debug on for later tests.
        swglobals.gSystemDebugLevel = 0
        Assert.StartsWith("WebRequest Result: Error on web service request", MessagesShown.Single())
        Assert.IsType(Of DBNull)(Scalar("select tos_updated from system_settings"))
        main.Dispose()
    End Sub

    <Fact>
    Public Sub IdleLocksAndCtrlF12Unlocks()
        Dim locked As Integer = 0
        Dim tmr = WhenShown(Of chirowrite.SystemLocked)(Sub(f)
                                                           locked += 1
                                                           ' &H100 is WM_KEYDOWN; the protected ProcessCmdKey
                                                           ' is invoked through reflection with Control+F12,
                                                           ' the unlock key.
                                                           Dim msg As Message = Message.Create(f.Handle, &H100, New IntPtr(Keys.F12), IntPtr.Zero)
                                                           f.GetType().GetMethod("ProcessCmdKey", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, New Object() {msg, Keys.Control Or Keys.F12})
                                                       End Sub)
        ' Automatic logoff after 1 idle second makes the lock screen appear soon after start.
        Dim main = Start("tos_updated = 'Y', enable_automatic_logoff = 'Y', automatic_logoff_seconds = 1")
        Dim stopAt As Date = Now.AddSeconds(10)
        ' The loop waits up to 10 seconds for the lock screen; the assert on locked below is what
        ' fails on timeout.
        While locked = 0 AndAlso Now < stopAt
            Application.DoEvents()
        End While
        Application.DoEvents()
        tmr.Dispose()
        ' Reset so that later tests are not locked.
        swglobals.gEnableAutomaticLogoff = False
        Assert.Equal(1, locked)
        Assert.Empty(Application.OpenForms.OfType(Of chirowrite.SystemLocked)())
        main.Dispose()
    End Sub

    <Fact>
    Public Sub CloseDeletesCdaFilesAndEncryptsReports()
        Dim main = StartProgram()
        ' The database folder serves as the application folder, holding both ccr and output.
        Dim appDir As String = swglobals.gsDBServer & "/"
        Dim ccr As String = appDir & "ccr"
        Directory.CreateDirectory(ccr)
        File.WriteAllText(Path.Combine(ccr, "patient.xml"), "x")
        File.WriteAllText(Path.Combine(ccr, "ccr.xsl"), "x")
        Directory.CreateDirectory(appDir & "output/sub")
        File.WriteAllText(appDir & "output/sub/note.rtf", "{\rtf private}")
        ' ccr_path points at the folder whose patient file should go at close while ccr.xsl stays.
        Execute("update mu_setup set ccr_path = '" & ccr & "'")
        swglobals.gApplicationDirectory = appDir
        main.Close()
        Assert.Equal({Path.Combine(ccr, "ccr.xsl")}, Directory.GetFiles(ccr))
        ' Every .rtf under output, subfolders included, is replaced by an encrypted .aes copy.
        Assert.Empty(Directory.GetFiles(appDir & "output", "*.rtf", SearchOption.AllDirectories))
        Assert.True(File.Exists(appDir & "output/sub/note.rtf.aes"))
    End Sub

    <Fact>
    Public Sub ReportInUseStopsShutdownWithMessage()
        Dim appDir As String = NewDatabase() & "/"
        Directory.CreateDirectory(appDir & "output")
        swglobals.gApplicationDirectory = appDir
        CloseMessageBoxes()
        ' FileShare.None holds the report open, so shutdown cannot process it and returns False.
        Using held As New FileStream(appDir & "output/note.rtf", FileMode.Create, FileAccess.ReadWrite, FileShare.None)
            Assert.False(New chirowrite.ApplicationCleanUp().shutdown())
        End Using
        ' No status window stays open after the refusal, only the message asking to close windows.
        Assert.Empty(Application.OpenForms.OfType(Of StatusMessage)())
        Assert.Equal({"Please close any remaining windows that are open before shutting down Chirowrite."}, MessagesShown)
        Assert.True(File.Exists(appDir & "output/note.rtf"))
    End Sub

    <Fact>
    Public Sub AboutShowsVersionsAndResizeFitsTabWindow()
        Dim main = StartProgram()
        Dim about = OpenFromMenu(Of chirowrite.About)(main, "About")
        Assert.Equal("ChiroWrite 3.0.0.0", about.lblVersion.Text)
        Assert.EndsWith("(" & swglobals.gWebServiceProviderId & ")", about.Text)
        Assert.EndsWith(" " & Environment.Version.ToString(), about.lblFramework.Text)
        ' The tab window is shrunk first, so the resize has something to change.
        swglobals.gMdiTabWindow.Size = New Size(100, 100)
        about.pbResize.PerformClick()
        ' Resize fits the tab window to the MDI client, 4 smaller in each direction.
        Assert.Equal(swglobals.gMdiClientWindowHandle.Size - New Size(4, 4), swglobals.gMdiTabWindow.Size)
        main.Dispose()
    End Sub

    <Fact>
    Public Sub LicenceFromHelpMenuRefusedThenEvaluation()
        Dim main = StartProgram()
        ' The stored details fill the form and lock the office name.
        Execute("update licence set provider_name = 'Back Office', first_name = 'Ann', last_name = 'Lee', address_1 = '1 Main St', phone = '555', licence_key = 'ABCD-1234'")
        Dim licence = OpenFromMenu(Of chirowrite.RequestDemoKey)(main, "Licence")
        Assert.Equal("Back Office", licence.txtProviderName.Text)
        Assert.False(licence.txtProviderName.Enabled)
        Assert.Equal("Licence key not valid", licence.txtLicenceStatus.Text)
        CloseMessageBoxes()
        licence.pbLicense.PerformClick()
        ' The server refuses, so the stored key is kept unchanged.
        Assert.Equal({"Error obtaining licence key."}, MessagesShown)
        Assert.Equal("ABCD-1234", Scalar("select licence_key from licence"))
        licence.swButtonClose.PerformClick()
        ' Closing without a licence leaves the main window titled as the evaluation version and
        ' disposes the form.
        Assert.Equal("chirowrite - Evaluation Version", main.Text)
        Assert.True(licence.IsDisposed)
        main.Dispose()
    End Sub

End Class
