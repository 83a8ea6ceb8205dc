Imports Mono.Data.Sqlite

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Puts the program where its start leaves it behind the licence check: a database folder made
''' from db/chirowrite.sql, both connections open, logged in as admin.
''' </summary>
Public Module TestSupport

    Public ReadOnly RepoDirectory As String = FindRepo()
    Public MessagesShown As New List(Of String)
    Private WithEvents _messageCloser As Timer
    Private _answerYes As Boolean

    Private Function FindRepo() As String
        Dim dir As String = AppDomain.CurrentDomain.BaseDirectory
        While Not File.Exists(Path.Combine(dir, "db", "chirowrite.sql"))
            dir = Path.GetDirectoryName(dir.TrimEnd("/"c))
        End While
        Return dir
    End Function

    ''' <summary>
    ''' A new database folder; the connections are opened by the start's own OpenDatabase.
    ''' </summary>
    Public Function NewDatabase() As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), "chirowrite-test-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Using conn As New SqliteConnection("Data Source=" & Path.Combine(folder, "chirowrite.db"))
            conn.Open()
            Using cmd As New SqliteCommand(File.ReadAllText(Path.Combine(RepoDirectory, "db", "chirowrite.sql")), conn)
                cmd.ExecuteNonQuery()
            End Using
        End Using
        swglobals.gsDBServer = folder
        swglobals.gApplicationDirectory = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c) & "/"
        swglobals.gApplicationExeDirectory = swglobals.gApplicationDirectory
        Assert.True(chirowrite.Startup.OpenDatabase())
        Return folder
    End Function

    ''' <summary>
    ''' New database, logged in, settings loaded and the main window open (terms already accepted,
    ''' announcements already seen).
    ''' </summary>
    Public Function StartProgram(Optional ByVal kiosk As Boolean = False) As chirowrite.MainWindow
        NewDatabase()
        Execute("update system_settings set tos_updated = 'Y'; update announcements set dont_show = 'Y'")
        Assert.True(chirowrite.Startup.LogIn("admin", "admin"))
        swglobals.gRunAsKiosk = kiosk
        Return StartBehindCheck()
    End Function

    ''' <summary>
    ''' The start behind the licence check on the open database: the main window, shown.
    ''' </summary>
    Public Function StartBehindCheck() As chirowrite.MainWindow
        ' A process starts once; each test starts again, so the loaded workflows start empty.
        swglobals.dsWorkFlow = New DataSet
        swglobals.dsSubjectiveOptions = New DataSet
        Dim main As New chirowrite.MainWindow
        chirowrite.Startup.StartBehindLicenceCheck(main)
        main.Show()
        Application.DoEvents()
        Return main
    End Function

    ''' <summary>
    ''' Clicks the main window's menu item and returns the screen of type T that it opened.
    ''' </summary>
    Public Function OpenFromMenu(Of T As Form)(ByVal main As Form, ByVal item As String) As T
        main.MainMenuStrip.Items.OfType(Of ToolStripMenuItem)().First(Function(m) m.DropDownItems.ContainsKey(item)).DropDownItems(item).PerformClick()
        Return Opened(Of T)(main)
    End Function

    ' The last screen of type T that opened in the main window.
    Public Function Opened(Of T As Form)(ByVal main As Form) As T
        Application.DoEvents()
        Return main.MdiChildren.OfType(Of T)().Last()
    End Function

    ''' <summary>
    ''' Runs action with these appSettings (key, value, ...) in the test host's config file, read
    ''' into the globals by the start's own LoadConfiguration; dbserver stays the test's database.
    ''' </summary>
    Public Sub WithSettings(ByVal action As Action, ByVal ParamArray keysAndValues As String())
        Dim configFile As String = AppDomain.CurrentDomain.SetupInformation.ConfigurationFile
        Dim config As String = File.ReadAllText(configFile)
        Dim settings As String = "<add key=""dbserver"" value=""" & swglobals.gsDBServer & """ />"
        For i As Integer = 0 To keysAndValues.Length - 1 Step 2
            settings &= "<add key=""" & keysAndValues(i) & """ value=""" & keysAndValues(i + 1) & """ />"
        Next
        File.WriteAllText(configFile, config.Replace("</configuration>", "<appSettings>" & settings & "</appSettings></configuration>"))
        Try
            ReloadConfiguration()
            chirowrite.Startup.LoadConfiguration()
            action()
        Finally
            File.WriteAllText(configFile, config)
            ReloadConfiguration()
        End Try
    End Sub

    ' Mono's ConfigurationManager keeps the file it first read (RefreshSection does not read it
    ' again): dropping its cached Configuration makes the next read load the file.
    Private Sub ReloadConfiguration()
        Const Hidden As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic
        Dim system As Object = GetType(Configuration.ConfigurationManager).GetField("configSystem", Hidden Or Reflection.BindingFlags.Static).GetValue(Nothing)
        system.GetType().GetField("cfg", Hidden Or Reflection.BindingFlags.Instance).SetValue(system, Nothing)
    End Sub

    Public Function Execute(ByVal sql As String) As Integer
        Return dbHelper.ExecuteNonQuery(swglobals.gDBConnection1, CommandType.Text, sql)
    End Function

    Public Function Scalar(ByVal sql As String) As Object
        Dim reader = dbHelper.ExecuteReader(swglobals.gDBConnection1, CommandType.Text, sql)
        Try
            Return If(reader.Read(), reader(0), Nothing)
        Finally
            reader.Close()
        End Try
    End Function

    ''' <summary>
    ''' Closes every message box as soon as it shows and keeps its text in MessagesShown.
    ''' </summary>
    Public Sub CloseMessageBoxes()
        MessagesShown.Clear()
        If _messageCloser Is Nothing Then
            _messageCloser = New Timer With {.Interval = 100}
            _messageCloser.Start()
        End If
    End Sub

    ''' <summary>
    ''' Runs action answering Yes to the message boxes it shows (their texts are returned) and
    ''' handing each other dialog it shows to dialog.
    ''' </summary>
    Public Function AnsweringYes(ByVal action As Action, Optional ByVal dialog As Action(Of Form) = Nothing) As List(Of String)
        If _messageCloser Is Nothing Then CloseMessageBoxes()
        Dim first As Integer = MessagesShown.Count
        Dim dialogs As Timer = If(dialog Is Nothing, Nothing, WhenShown(dialog))
        _answerYes = True
        Try
            action()
        Finally
            _answerYes = False
            If dialogs IsNot Nothing Then dialogs.Dispose()
        End Try
        Return MessagesShown.Skip(first).ToList()
    End Function

    ''' <summary>
    ''' Runs act once on each modal dialog of type T (message boxes aside) as soon as it shows,
    ''' until the returned timer is disposed.
    ''' </summary>
    Public Function WhenShown(Of T As Form)(ByVal act As Action(Of T)) As Timer
        Dim handled As New HashSet(Of Form), timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   For Each dlg As T In Application.OpenForms.OfType(Of T)().Where(Function(f) f.Modal AndAlso f.Visible AndAlso f.GetType().Name <> "MessageBoxForm" AndAlso handled.Add(f)).ToList()
                                       dlg.BeginInvoke(act, dlg)
                                   Next
                               End Sub
        timer.Start()
        Return timer
    End Function

    Private Sub _messageCloser_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles _messageCloser.Tick
        For Each frm As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If frm.GetType().Name = "MessageBoxForm" Then
                MessagesShown.Add(CStr(frm.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(frm)))
                If _answerYes Then frm.DialogResult = DialogResult.Yes Else frm.Close()
            End If
        Next
    End Sub

End Module
