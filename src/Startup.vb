Imports System.Configuration
Imports System.Data.SqlClient
Imports Melralin.Solutions.globals
Imports Melralin.Solutions.swdbhelper

''' <summary>
''' The program's start: settings, database, licence check, log in, settings load, main window.
''' Everything after the licence check is in StartBehindLicenceCheck.
''' </summary>
Public Module Startup

    Public Sub Main(ByVal args As String())
        Application.EnableVisualStyles()
        LoadConfiguration()
        ' The test ignores case and position, so "/Kiosk" anywhere among the arguments turns on
        ' kiosk mode.
        swglobals.gRunAsKiosk = args.Any(Function(a) a.ToLower() = "/kiosk")

        If Not OpenDatabase() Then
            ' Standalone configuration: fix the database server; closing it ends the process.
            Application.Run(New ConfigEditor(2))
            ' The log in and the main window are skipped, so the program ends once the editor
            ' closes.
            Return
        End If

        ' RequestDemoKey's close code writes into the main window's title.
        Dim mainWindow As New MainWindow
        Dim licMgr As New sw.Licencing.LicenceMgr
        ' The result goes into gbLicensed because the check after the dialog reads the global and
        ' not licMgr.
        swglobals.gbLicensed = licMgr.IsLicensed()
        If Not swglobals.gbLicensed Then
            Dim frm As New RequestDemoKey
            frm.bCalledFromStartup = True
            frm.LoadFromLicenceInfo(licMgr)
            frm.ShowDialog()
            ' Start goes on only if gbLicensed became True while the dialog was open; otherwise
            ' Main returns before any log in.
            If Not swglobals.gbLicensed Then Return
        End If

        Dim frmLogIn As New LogIn
        ' Any result other than OK, such as cancelling or closing the dialog, ends the program
        ' before a message loop starts.
        If frmLogIn.ShowDialog() <> DialogResult.OK Then Return
        ' This runs before Application.Run, so the start window is opened and the Shown handler is
        ' attached before the main window first appears.
        StartBehindLicenceCheck(mainWindow)
        Application.Run(mainWindow)
    End Sub

    ''' <summary>
    ''' Reads chirowrite.exe.config into the globals.
    ''' </summary>
    Public Sub LoadConfiguration()
        Dim settings As Specialized.NameValueCollection = ConfigurationManager.AppSettings
        ' A missing key gives Nothing, which the "Y" comparisons below treat as not "Y".
        swglobals.gsDBServer = settings("dbserver")
        swglobals.gLocalInstall = settings("localinstall") = "Y"
        swglobals.gUpdateLocation = settings("updatelocation")
        swglobals.gAutoListen = settings("AutoListen")
        swglobals.gExportFilesToExternalSystem = settings("ExportFilesToExternalSystem") = "Y"
        ' With this set, dbHelper opens a closed connection again before each command.
        dbHelper.bAlwaysReconnect = settings("KeepAlive") = "Y"
        swglobals.gEnterNumbersUsingSubstituter = settings("UseNumberBox") = "Y"
        swglobals.gHideTreatmentImageAP = settings("HideTreatmentImageAP") = "Y"
        swglobals.gHideTreatmentImageLat = settings("HideTreatmentImageLat") = "Y"
        swglobals.gICD10Enabled = settings("ICD10Enabled") = "Y"
        swglobals.gDisplayMiddleName = settings("DisplayMiddleName") = "Y"
        ' The path ends with a separator, so a file name can be appended directly.
        swglobals.gApplicationDirectory = Application.StartupPath & IO.Path.DirectorySeparatorChar
        swglobals.gApplicationExeDirectory = swglobals.gApplicationDirectory
    End Sub

    ''' <summary>
    ''' Opens gDBConnection1 and gDBConnection2 on the configured server; False when it cannot.
    ''' </summary>
    Public Function OpenDatabase() As Boolean
        Try
            ' Only the server and the catalog are named; the server comes from the dbserver
            ' setting.
            Dim connectionString As String = "Data Source=" & swglobals.gsDBServer & ";Initial Catalog=chirowrite"
            swglobals.gDBConnection1 = New SqlConnection(connectionString)
            swglobals.gDBConnection1.Open()
            swglobals.gDBConnection2 = New SqlConnection(connectionString)
            swglobals.gDBConnection2.Open()
            Return True
        Catch ex As Exception
            ' A failure opening either connection lands here, which sends Main to the
            ' configuration editor.
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Checks the user name and password against employees and sets the employee's globals.
    ''' </summary>
    Public Function LogIn(ByVal userName As String, ByVal password As String) As Boolean
        ' The user name and password go in as parameters, and only the first matching employee is
        ' read.
        Dim reader As SqlDataReader = dbHelper.ExecuteReader(swglobals.gDBConnection1, CommandType.Text,
            "select employee_id, is_admin, provider_id, allow_new_visit from employees where user_name = @user_name and password = @password",
            New SqlParameter("@user_name", userName), New SqlParameter("@password", password))
        Try
            ' Returning here still runs the Finally block, so the reader is closed.
            If Not reader.Read() Then Return False
            swglobals.gnEmployeeId = swglobals.intNullToEmpty(reader("employee_id"))
            swglobals.gbAdmin = swglobals.sNullToEmpty(reader("is_admin")) = "Y"
            swglobals.gMainProviderId = swglobals.intNullToEmpty(reader("provider_id"))
            swglobals.gSecurityAllowNewVisit = swglobals.sNullToEmpty(reader("allow_new_visit")) = "Y"
        Finally
            reader.Close()
        End Try

        ' The employee's colour scheme (Preferences) paints the gradients.
        reader = dbHelper.ExecuteReader(swglobals.gDBConnection1, CommandType.Text,
            "select c.start_color, c.end_color from preferences p, color_schemes c where c.color_scheme_id = p.color_scheme and p.employee_id = @employee_id",
            New SqlParameter("@employee_id", swglobals.gnEmployeeId))
        ' Without a preferences row, the gradient colours stay as they were.
        If reader.Read() Then
            swglobals.gGradientStartColor = Color.FromName(swglobals.sNullToEmpty(reader("start_color")))
            swglobals.gGradientEndColor = Color.FromName(swglobals.sNullToEmpty(reader("end_color")))
        End If
        reader.Close()
        ' True once the employee row was found, whether or not a colour scheme exists.
        Return True
    End Function

    ''' <summary>
    ''' What follows the licence check and the log in: terms of service, settings, main window.
    ''' </summary>
    Public Sub StartBehindLicenceCheck(ByVal mainWindow As MainWindow)
        ' Only the first settings row is read; no row leaves tosUpdated empty, so the terms are
        ' shown.
        Dim reader As SqlDataReader = dbHelper.ExecuteReader(swglobals.gDBConnection1, CommandType.Text, "select tos_updated from system_settings")
        Dim tosUpdated As String = ""
        If reader.Read() Then tosUpdated = swglobals.sNullToEmpty(reader("tos_updated"))
        reader.Close()
        If tosUpdated <> "Y" Then
            Dim tos As New TermsOfServiceViewer
            ' The dialog's result is not checked; start goes on however it is closed.
            tos.ShowDialog()
        End If

        Dim init As New ApplicationInit
        init.YesThisIsTheNewEntrancePoint()
        ' Summary picks the picture by the case-type combo's index.
        swglobals.gCaseImages = New Image() {swglobals.gImage1, swglobals.gImage2, swglobals.gImage3, swglobals.gImage4, swglobals.gImage5}

        mainWindow.OpenStartWindow()
        ' Shown is raised once, when Application.Run first displays the window, so announcements
        ' appear at most once per run and never in kiosk mode.
        If Not swglobals.gRunAsKiosk Then AddHandler mainWindow.Shown, AddressOf ShowAnnouncements
    End Sub

    ''' <summary>
    ''' The announcements not marked dont_show, newest first, in one AnnouncementsViewer.
    ''' </summary>
    Private Sub ShowAnnouncements(ByVal sender As Object, ByVal e As EventArgs)
        ' The three lists run in parallel: the same index holds one announcement's id, link and
        ' flag.
        Dim ids As New ArrayList, links As New ArrayList, hideFlags As New ArrayList
        Dim reader As SqlDataReader = dbHelper.ExecuteReader(swglobals.gDBConnection1, CommandType.Text,
            "select announcement_id, link, dont_show from announcements where dont_show is null or dont_show <> 'Y' order by create_dt desc")
        While reader.Read()
            ids.Add(swglobals.intNullToEmpty(reader("announcement_id")))
            links.Add(swglobals.sNullToEmpty(reader("link")))
            hideFlags.Add(swglobals.sNullToEmpty(reader("dont_show")))
        End While
        reader.Close()
        ' With no announcements, no viewer is created.
        If ids.Count = 0 Then Return
        Dim viewer As New AnnouncementsViewer(ids, links, hideFlags)
        swglobals.CenterMdiWindow(viewer)
        ' Show is not modal, so the main window stays usable while the viewer is open.
        viewer.Show()
    End Sub

End Module
