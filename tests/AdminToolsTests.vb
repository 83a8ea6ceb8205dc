Imports System.Reflection
Imports Mono.Data.Sqlite
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports chirowrite

' Pending images, visit report, Rcopia, configuration and admin debug.
Public Class AdminToolsTests
    Implements IDisposable

    ''' <summary>
    ''' Used together with BindingFlags.Instance at the toolbar clicks below, so that reflection
    ''' finds ToolBar's protected OnButtonClick.
    ''' </summary>
    Private Const Hidden = BindingFlags.NonPublic
    Private main As MainWindow
    ''' <summary>
    ''' Each instance gets its own folder, named from a new GUID, so files written by one test never
    ''' meet another's; Dispose deletes the folder with everything in it.
    ''' </summary>
    Private ReadOnly temp As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "chirowrite-admin-" & Guid.NewGuid().ToString("N"))).FullName
    ''' <summary>
    ''' Kept because the configuration test makes temp the current directory; Dispose puts this
    ''' directory back.
    ''' </summary>
    Private ReadOnly startDirectory As String = Environment.CurrentDirectory

    ''' <summary>
    ''' xUnit makes a new instance for each test, so each test starts with its own main window and
    ''' temp folder.
    ''' </summary>
    Public Sub New()
        main = StartProgram()
    End Sub

    ''' <summary>
    ''' The directory is restored before temp is deleted, so temp is no longer the current
    ''' directory. The globals are reset here because they outlive the instance: the configuration
    ''' test sets three of them plus bAlwaysReconnect, and the admin test clears gbAdmin.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Environment.CurrentDirectory = startDirectory
        gICD10Enabled = False
        gbAdmin = True
        gEnterNumbersUsingSubstituter = False
        gExportFilesToExternalSystem = False
        dbHelper.bAlwaysReconnect = False
        main.Dispose()
        Directory.Delete(temp, True)
    End Sub

    ' Configuration on its second tab (codes, image path).
    Private Function OpenTools() As ConfigEditor
        Dim editor = OpenFromMenu(Of ConfigEditor)(main, "Configuration")
        editor.TabControl1.SelectedTab = editor.TabPage2
        Return editor
    End Function

    ' About's Admin, as an administrator (the override dialog's Open), then act on AdminDebug;
    ' the texts of the message boxes shown.
    Private Function InAdminDebug(ByVal act As Action(Of AdminDebug)) As List(Of String)
        ' The handler gets each dialog in turn. A dialog that is not AdminDebug is taken to be the
        ' override dialog: its Open button is clicked and the handler returns. The AdminDebug that
        ' opens next is given to act and then closed.
        Return AnsweringYes(Sub() OpenFromMenu(Of About)(main, "About").pbAdmin.PerformClick(), Sub(dlg)
            Dim debug = TryCast(dlg, AdminDebug)
            If debug Is Nothing Then
                dlg.Controls.OfType(Of Button)().First(Function(b) b.Text = "Open").PerformClick()
                Return
            End If
            act(debug)
            debug.Close()
        End Sub)
    End Function

    ' Types into a dialog's text boxes in order and clicks the named button.
    Private Shared Sub Fill(ByVal frm As Form, ByVal button As String, ParamArray texts As String())
        ' Texts go to the boxes in the order of frm.Controls, not their order on screen. Passing
        ' more texts than there are boxes throws, and so does a button text with no exact match.
        Dim boxes = frm.Controls.OfType(Of TextBox)().ToList()
        For i As Integer = 0 To texts.Length - 1
            boxes(i).Text = texts(i)
        Next
        frm.Controls.OfType(Of Button)().First(Function(b) b.Text = button).PerformClick()
    End Sub

    ' One row per base name; a narrative pairs with its own image only and is never listed as an image.
    <Fact>
    Public Sub PendingImagesArePairedWithTheirNarratives()
        ' jones.png and JONES.bmp differ only in case and extension, so they must give one row.
        ' smith01 and jones2 each have a narrative, and no narrative may show up as an image.
        For Each name In {"smith01.jpg", "smith01_narrative.txt", "jones.png", "JONES.bmp", "jones2.jpg", "jones2_narrative.txt"}
            File.WriteAllText(Path.Combine(temp, name), "x")
        Next
        ' The concatenated path carries no quote, because temp comes from a GUID under the system
        ' temp path.
        Execute("update MU_setup set images_path = '" & temp & "'")
        Call New ApplicationInit().InitCertifiedSettings()
        Dim grid = OpenFromMenu(Of PendingPatientImages)(main, "Pending Patient Images").fgPatientImages
        ' Row 0 is skipped, so rows 1 to Count-1 are read. Sorting makes the check independent of
        ' the grid's order, and lowercasing makes it independent of which jones file supplied the
        ' name.
        Dim rows = Enumerable.Range(1, grid.Rows.Count - 1).Select(Function(r) grid(r, "image_filename").ToLower() & "|" & grid(r, "narrative_fullpath")).OrderBy(Function(s) s)
        ' The extensions are stripped because either jones file may be the one kept. That row
        ' expects an empty narrative path: "jones|".
        Assert.Equal({"jones|", "jones2.jpg|" & Path.Combine(temp, "jones2_narrative.txt"), "smith01.jpg|" & Path.Combine(temp, "smith01_narrative.txt")}, rows.Select(Function(r) r.Replace(".png", "").Replace(".bmp", "")))
    End Sub

    ' The range's visits with the office and dates; only print buttons 5 and 6 are audited, and they keep the dates.
    <Fact>
    Public Sub VisitReportShowsOfficeAndDatesAndPrintsAreAudited()
        Execute("insert into patient (patient_id, last_name) values (1, 'Smith')")
        ' The range picked below, 3/1 to 3/31 2024, takes visits 1 (3/5) and 2 (3/20) but not 3
        ' (5/1), so the grid must show 2 rows.
        Execute("insert into visits (patient_id, visit_id, visit_date) values (1, 1, '2024-03-05'), (1, 2, '2024-03-20'), (1, 3, '2024-05-01')")
        Dim viewer As ReportViewer = Nothing
        AnsweringYes(Sub() viewer = OpenFromMenu(Of ReportViewer)(main, "Visit Report"), Sub(dlg)
            Dim pickers = dlg.Controls.OfType(Of DateTimePicker)().ToList()
            pickers(0).Value = #3/1/2024#
            pickers(1).Value = #3/31/2024#
            dlg.AcceptButton.PerformClick()
        End Sub)
        Assert.Equal(2, viewer.visitReportViewer.Controls.OfType(Of DataGridView)().Single().Rows.Count)
        Dim fields = CType(viewer.visitReportViewer.ReportSource, ReportDocument).DataDefinition.ParameterFields
        ' Buttons are clicked through the protected OnButtonClick. Of the three clicks, only 5 and
        ' 6 should be audited, so the audit must hold exactly two Print Report rows. Button 2 must
        ' add none.
        For Each index In {2, 5, 6}
            GetType(ToolBar).GetMethod("OnButtonClick", Hidden Or BindingFlags.Instance).Invoke(viewer.tb, {New ToolBarButtonClickEventArgs(viewer.tb.Buttons(index))})
        Next
        ' After the print buttons, the report's parameters must still hold the office and the
        ' picked dates as short date strings.
        Assert.Equal({"Main Office", #3/1/2024#.ToShortDateString(), #3/31/2024#.ToShortDateString()},
                     {"@OfficeName", "@FromDate", "@ToDate"}.Select(Function(f) CType(fields(f).CurrentValues(0), ParameterDiscreteValue).Value))
        Assert.Equal("Print Report|Print Report", Scalar("select group_concat(action, '|') from audit"))
    End Sub

    ' The address is rcopia_app, "?", the launch string and its MAC (MD5 of string and key).
    <Fact>
    Public Sub RcopiaOpensTheSignedLaunchAddress()
        ' The portal name 'p 1' has a space so that the launch string must show it encoded as
        ' p%201. The rcopia_app address ends in a slash so that the test can find where the query
        ' starts.
        Execute("update MU_setup set rcopia_portal_system_name = 'p 1', rcopia_user_id = 'u', rcopia_secret_key = 'key', rcopia_app = 'https://r.example/'")
        gRcopiaUserID = ""
        main.Dispose()
        main = StartBehindCheck()
        Dim url = OpenFromMenu(Of RcopiaNotifications)(main, "Rcopia Notifications").wB.Controls(0).Text, signed = url.Substring(19, url.IndexOf("&MAC=") - 19)
        Assert.StartsWith("https://r.example/?rcopia_portal_system_name=p%201&rcopia_practice_user_name=&rcopia_user_id=u&rcopia_user_external_id=&service=rcopia&action=login&startup_screen=message&", url)
        Using md5 = Security.Cryptography.MD5.Create()
            ' BitConverter gives uppercase hex pairs joined by dashes, e.g. "9E-10-7D". With the
            ' dashes removed, the MAC must be that uppercase MD5 of signed followed by the secret
            ' key.
            Assert.EndsWith("&MAC=" & BitConverter.ToString(md5.ComputeHash(Text.Encoding.UTF8.GetBytes(signed & "key"))).Replace("-", ""), url)
        End Using
    End Sub

    ' It opens within the main window's client area, at the size it shows with; Update writes
    ' every key, creating the ones the file lacks, and sets the globals.
    <Fact>
    Public Sub ConfigurationUpdateWritesAndCreatesKeys()
        ' The file holds only dbserver, localinstall and updatelocation. Any other key expected
        ' below must therefore be created by Update.
        File.WriteAllText(Path.Combine(temp, "chirowrite.exe.config"), "<configuration><appSettings><add key=""dbserver"" value=""x"" />" &
            "<add key=""localinstall"" value=""Y"" /><add key=""updatelocation"" value="""" /></appSettings></configuration>")
        ' The editor is expected to use chirowrite.exe.config in the current directory, which is
        ' why the file is written to temp and temp is made current.
        Environment.CurrentDirectory = temp
        Dim editor = OpenFromMenu(Of ConfigEditor)(main, "Configuration")
        Assert.True(New Rectangle(Point.Empty, gMdiClientWindowHandle.ClientSize).Contains(editor.Bounds), editor.Bounds.ToString())
        editor.cbLocalInstall.Checked = False
        editor.txtUpdateLocation.Text = "u.xml"
        editor.cbKeepAlive.Checked = True
        editor.cbUseNumberBox.Checked = True
        editor.cbExternalExport.Checked = True
        CloseMessageBoxes()
        editor.pbUpdateConfig.PerformClick()

        Dim text = File.ReadAllText(Path.Combine(temp, "chirowrite.exe.config"))
        ' Each "key|value" turns into <add key="key" value="value" />. dbserver must come back as
        ' gsDBServer and not the "x" that was in the file. HideTreatmentImageLat and AutoListen
        ' are absent from the file, so they must be created with empty values.
        For Each setting In {"localinstall|N", "updatelocation|u.xml", "dbserver|" & gsDBServer, "KeepAlive|Y", "UseNumberBox|Y", "ExportFilesToExternalSystem|Y", "HideTreatmentImageLat|", "AutoListen|"}
            Assert.Contains("<add key=""" & setting.Replace("|", """ value=""") & """ />", text)
        Next
        Assert.Equal({False, True, True, True}, {gLocalInstall, dbHelper.bAlwaysReconnect, gEnterNumbersUsingSubstituter, gExportFilesToExternalSystem})
        Assert.Equal({"Configuration updated."}, MessagesShown)
    End Sub

    ' Codes.zip comes by FTP (the test's config maps the host to a folder) and is attached as
    ' codes (again: detached first); active codes not yet ICD-10 map through it, never twice, numbered after the highest id.
    <Fact>
    Public Sub CodesDatabaseIsFetchedAndIcd10CodesCreatedOnce()
        ' The vendor folder zipped below holds codes.mdf, which is an SQLite file here, and an
        ' empty codes_log.ldf. The app/database folder is made under the application directory set
        ' below.
        Dim vendor = Directory.CreateDirectory(Path.Combine(temp, "vendor")).FullName
        Directory.CreateDirectory(Path.Combine(temp, "app", "database"))
        Using conn As New SqliteConnection("Data Source=" & Path.Combine(vendor, "codes.mdf")), cmd As New SqliteCommand("create table icd9_to_icd10 (icd9_codex, icd10_code, ICD10_codex);" &
                "create table ICD10_codes (icd10_code, description); insert into icd9_to_icd10 values ('724.2', 'M545', 'M54.5'), ('847.0', 'S139', 'S13.9')," &
                "('723.1', 'M542', 'M54.2'); insert into ICD10_codes values ('M545', 'Back'), ('S139', 'Neck'), ('M542', 'Cervical')", conn)
            conn.Open()
            cmd.ExecuteNonQuery()
        End Using
        File.WriteAllText(Path.Combine(vendor, "codes_log.ldf"), "")
        ' ZipFile is loaded by its assembly-qualified name through reflection. The zip goes to
        ' temp, the folder that FtpHostMap maps the FTP host to.
        Type.GetType("System.IO.Compression.ZipFile, System.IO.Compression.FileSystem, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b77a5c561934e089") _
            .GetMethod("CreateFromDirectory", {GetType(String), GetType(String)}).Invoke(Nothing, {vendor, Path.Combine(temp, "Codes.zip")})
        ' Codes 1 and 2 are active and not yet ICD-10 (null and ''). Code 3 is inactive, and 12000
        ' is already ICD-10. The two creations must therefore add only 12001 M54.5 and 12002
        ' S13.9, numbered after the highest id, 12000; the second run must add nothing.
        Execute("insert into diagnostic_codes (diagnostic_id, code, status, is_icd10) values " &
                "(1, '724.2', 'Active', null), (2, '847.0', 'Active', ''), (3, '723.1', 'Inactive', null), (12000, 'Z99.9', 'Active', 'Y')")
        ' gApplicationDirectory is changed inside WithSettings, so it is saved here and restored
        ' right after.
        Dim appDirectory = gApplicationDirectory
        Dim editor As ConfigEditor = Nothing
        Dim prompts = {"Are you sure you wish to download the codes database?", "Are you sure you are on the ChiroWrite Server machine?"}
        WithSettings(Sub()
                         gApplicationDirectory = Path.Combine(temp, "app") & "/"
                         editor = OpenTools()
                         Assert.True(editor.pbCreateICD10Codes.Enabled AndAlso editor.pbGetCodesDatabase.Enabled)
                         ' Two clicks must ask both questions twice: the second fetch runs again,
                         ' detaching the attached codes first.
                         Assert.Equal(prompts.Concat(prompts), AnsweringYes(Sub()
                                                                                 editor.pbGetCodesDatabase.PerformClick()
                                                                                 editor.pbGetCodesDatabase.PerformClick()
                                                                             End Sub))
                     End Sub, "ICD10Enabled", "Y", "FtpHostMap", "ftp.vendor.example=file://" & temp & "/")
        gApplicationDirectory = appDirectory
        Assert.Equal("Codes database attached", gMdiStatusBar.Text)
        Dim create = {"Are you sure you wish to create ICD 10 codes in your system based on your Active ICD 9 codes?", "Finished creating ICD 10 codes"}
        Assert.Equal(create.Concat(create), AnsweringYes(Sub()
                                                             editor.pbCreateICD10Codes.PerformClick()
                                                             editor.pbCreateICD10Codes.PerformClick()
                                                         End Sub))
        Assert.Equal("12000 Z99.9 |12001 M54.5 Back|12002 S13.9 Neck", Scalar("select group_concat(diagnostic_id || ' ' || code || ' ' || coalesce(description, ''), '|') from diagnostic_codes where is_icd10 = 'Y'"))
    End Sub

    ' The viewer opens after Yes and an administrator's override and lists the tables;
    ' Change image path rewrites the values that start with the old path, in any case.
    <Fact>
    Public Sub ViewerListsTablesAndChangeImagePath()
        ' Only the values starting with \\A\img, in any case, should change: \\A\IMG\p1, \\a\img\s
        ' and \\A\img\P, which makes 3. C:\A\img does not start with it. The rest of each path
        ' keeps its case, e.g. \\B\pics\P.
        Execute("update system_settings set picture_1_path = '\\A\IMG\p1', scan_path = '\\a\img\s', treatment_lat_image_path = 'C:\A\img'")
        Execute("update MU_setup set images_path = '\\A\img\P'")
        Dim editor = OpenTools()
        ' Yes is answered first, then the override dialog gets admin/admin and OK.
        AnsweringYes(Sub() editor.pbViewer.PerformClick(), Sub(dlg) Fill(dlg, "OK", "admin", "admin"))
        Dim viewer = Application.OpenForms.OfType(Of DbViewer.DbViewer)().Single()
        Assert.Contains("patient", viewer.Controls.OfType(Of ListBox)().Single().Items.Cast(Of String)())
        viewer.Close()
        Dim texts = AnsweringYes(Sub() editor.btnChangeImagePath.PerformClick(), Sub(dlg)
            Fill(dlg, "Change", "\\A\img", "\\B\pics")
            dlg.Close()
        End Sub)
        Assert.Equal({"3 path(s) changed."}, texts)
        Assert.Equal("\\B\pics\p1|\\B\pics\s|C:\A\img|\\B\pics\P",
                     Scalar("select picture_1_path || '|' || scan_path || '|' || treatment_lat_image_path || '|' || images_path from system_settings, MU_setup"))
    End Sub

    ' About offers Admin to administrators only; its screen detaches and attaches the database.
    <Fact>
    Public Sub AdminDebugDetachesAndAttachesTheDatabase()
        ' The count is read from the catalogue through master.dbo.sysdatabases. whileDetached
        ' starts at -1, so it fails the 0 check if the handler never runs.
        Dim registered = Function() CInt(Scalar("select count(*) from master.dbo.sysdatabases where name = 'chirowrite'"))
        Dim whileDetached As Integer = -1
        Dim texts = InAdminDebug(Sub(debug)
            debug.pbDetchDb.PerformClick()
            whileDetached = registered()
            ' FileName is set directly, so no file dialog needs answering. The file is the
            ' chirowrite.db in the server folder.
            debug.OpenFileDialog1.FileName = Path.Combine(gsDBServer, "chirowrite.db")
            debug.pbAttachDb.PerformClick()
        End Sub)
        Assert.Equal({"Database detached", "Database Attached"}, texts)
        Assert.Equal({0, 1}, {whileDetached, registered()})
        ' Clearing gbAdmin must hide Admin. Dispose sets it back to True.
        gbAdmin = False
        Assert.False(OpenFromMenu(Of About)(main, "About").pbAdmin.Visible)
    End Sub

    ' Text before the first tag and each <S>...</S> become numbered labels (text between
    ' tags is dropped); with a report id each also gets a sub-section.
    <Theory>
    <InlineData("Intro <S>one</S> mid <S>two</S>", "7", "100 Intro 7.1.1|101 <S>one</S> 7.1.2|102 <S>two</S> 7.1.3")>
    <InlineData("<S>a</S><S>b</S>", "", "100 <S>a</S>|101 <S>b</S>")>
    <InlineData("No tag here", "7", "")>
    <InlineData("<S>a</S><S>b", "", "100 <S>a</S>")>
    Public Sub SplitTaggedLabels(ByVal label As String, ByVal reportId As String, ByVal expected As String)
        ' The label is spliced into the SQL as it is, so the InlineData texts must hold no quotes.
        ' New rows are found by label_id > 5, and a report id of 7 gives sub-sections 7.1.1, 7.1.2
        ' and so on.
        Execute("insert into report_custom_label (label_id, lang_id, custom_txt_id, label_desc) values (5, 1, 2, '" & label & "')")
        InAdminDebug(Sub(debug)
            debug.txtStartId.Text = "100"
            debug.txtLabelId.Text = "5"
            debug.txtCustomTextId.Text = "2"
            debug.txtRptId.Text = reportId
            debug.pbSplit.PerformClick()
        End Sub)
        ' The coalesce turns "no rows" into "", so the untagged case compares equal to an empty
        ' expected string.
        Assert.Equal(expected, Scalar("select coalesce(group_concat(l.label_id || ' ' || label_desc || coalesce(' ' || rpt_id || '.' || sect_id || '.' || seq_no, ''), '|'), '') " &
                                      "from report_custom_label l left join report_sub_section s on s.label_id = l.label_id where l.label_id > 5"))
    End Sub

    ' The initial split replaces each tagged sub-section of the report with its pieces, in its
    ' own section; text before the first tag takes the next Start Id; an untagged one stays; a
    ' missing </S> stops the run.
    <Fact>
    Public Sub InitialSplitReplacesTheTaggedSubSectionsOfAReport()
        ' Here label 10, 'A <S>a</S>', becomes 100 'A' (the next Start Id) and 11 '<S>a</S>', and
        ' label 20's tags become 21 and 22. Label 30 has no tag and keeps its row; the query lists
        ' it without text because its custom_txt_id is 1. Label 40 has no </S>, so it stops the
        ' run and stays as it is.
        Execute("insert into report_custom_label (label_id, lang_id, custom_txt_id, label_desc) values (10, 1, 1, 'A <S>a</S>'), (20, 1, 1, 'B <S>b</S><S>c</S>'), (30, 1, 1, 'Plain'), (40, 1, 1, '<S>d')")
        Execute("insert into report_sub_section (rpt_id, sect_id, sub_sect_id, sub_sect_desc, seq_no, label_id) values (7, 2, 1, 'One', 1, 10), (7, 2, 2, 'Two', 2, 20), (7, 2, 3, 'Three', 3, 30), (7, 3, 1, 'Four', 1, 40)")
        Dim texts = InAdminDebug(Sub(debug)
            debug.txtStartId.Text = "100"
            debug.txtCustomTextId.Text = "2"
            debug.txtRptId.Text = "7"
            debug.pbSplitInitial.PerformClick()
        End Sub)
        Assert.Equal({"There is a missing </S>"}, texts)
        Assert.Equal("2 One-1 100 A|2 One-2 11 <S>a</S>|2 Three 30|2 Two-3 101 B|2 Two-4 21 <S>b</S>|2 Two-5 22 <S>c</S>|3 Four 40",
                     Scalar("select group_concat(r, '|') from (select s.sect_id || ' ' || sub_sect_desc || ' ' || s.label_id || coalesce(' ' || label_desc, '') r " &
                            "from report_sub_section s left join report_custom_label l on l.label_id = s.label_id and custom_txt_id = 2 order by sect_id, seq_no, s.label_id)"))
    End Sub

    ' Rows changed since the date become delete-then-insert blocks on the clipboard; with no
    ' table ticked the clipboard is emptied.
    <Fact>
    Public Sub ReportScriptsGoToTheClipboard()
        ' The doubled quote is SQL escaping for First's name. Only b1 was updated after the date
        ' typed below, 2024-01-01; old (2023) must stay out, and b1's time must be dropped from
        ' update_dt in the script.
        Execute("insert into report_bind values ('b1', 'patient', 'first_name', 'First''s name', '2024-02-01 10:30:00'), ('old', 'x', 'y', 'z', '2023-01-01')")
        Dim unticked As String = Nothing
        InAdminDebug(Sub(debug)
            ' This first click comes before any table is ticked, so it must leave the clipboard
            ' empty.
            debug.pbGenReportScripts.PerformClick()
            unticked = Clipboard.GetText()
            debug.txtGenReportDt.Text = "2024-01-01"
            debug.cbBinds.Checked = True
            debug.pbGenReportScripts.PerformClick()
        End Sub)
        ' Line breaks become ~ and tabs become ^, so the whole script can be compared as one
        ' string.
        Assert.Equal("~if exists (select * from report_bind where bind = 'b1')~begin ~^delete from report_bind where bind = 'b1'~end~insert into report_bind (bind, bind_table, bind_column, " &
                     "bind_description, update_dt) ~values (~'b1',~'patient',~'first_name',~'First''s name',~'2024-02-01')~~PPT_GO_NOW!_PPT_GO_NOW!~",
                     Clipboard.GetText().Replace(vbCrLf, "~").Replace(vbTab, "^"))
        Assert.Equal("", unticked)
    End Sub

End Class
