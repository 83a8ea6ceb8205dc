Imports chirowrite

''' <summary>
''' Current patients, summary, check in/out, check-in assignment, waiting room.
''' </summary>
Public Class FrontDeskTests
    Implements IDisposable

    ''' <summary>
    ''' Stays Nothing until a test calls Start, hence the null check in Dispose.
    ''' </summary>
    Private main As MainWindow

    ''' <summary>
    ''' Sets back the globals that tests in this class change, so the next test starts with the
    ''' provider filter at 0, middle names off and the assignment dialog not launching by itself.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        swglobals.gCurrentProviderFilter = 0
        swglobals.gDisplayMiddleName = False
        swglobals.gLaunchCheckinAssignments = False
        If main IsNot Nothing Then main.Dispose()
    End Sub

    ' Logged in, main window open, patients 1 John "Jack" Q Smith, 2 Mary K Jones (provider 2: Lee Baker).
    Private Sub Start()
        CloseMessageBoxes()
        main = StartProgram()
        ' The patients and provider are inserted after the program starts, so only screens opened
        ' afterwards are expected to show them.
        Execute("insert into patient (patient_id, first_name, last_name, nick_name, middle_initial) values (1, 'John', 'Smith', 'Jack', 'Q'), (2, 'Mary', 'Jones', null, 'K')")
        Execute("insert into providers values (2, 'Lee', 'Baker')")
    End Sub

    ''' <summary>
    ''' The SQL is built by concatenation. roomId, providerId and sound go in unquoted, so callers
    ''' pass "null" or a quoted literal such as "'Y'", while status is quoted here. create_dt is
    ''' SQLite local time minus minutesAgo; for example, 10 gives a check-in ten minutes old.
    ''' </summary>
    Private Sub CheckIn(ByVal patientId As Integer, ByVal minutesAgo As Integer, Optional ByVal roomId As String = "null", Optional ByVal providerId As String = "null", Optional ByVal status As String = "CheckedIn", Optional ByVal sound As String = "null")
        Execute("insert into checked_in (patient_id, room_id, provider_id, status, sound, create_dt) values (" & patientId & ", " & roomId & ", " & providerId & ", '" & status & "', " & sound & ", datetime('now', 'localtime', '-" & minutesAgo & " minutes'))")
    End Sub

    Private Shared Function Column(ByVal grid As C1.Win.C1FlexGrid.C1FlexGrid, ByVal col As Integer) As String()
        ' Reads data rows only, whatever the number of fixed rows. With 1 fixed row and a Count of
        ' 3, it reads rows 1 and 2.
        Return Enumerable.Range(grid.Rows.Fixed, grid.Rows.Count - grid.Rows.Fixed).Select(Function(r) CStr(grid(r, col))).ToArray()
    End Function

    ' A user's click on a grid row.
    Private Shared Sub ClickRow(ByVal grid As C1.Win.C1FlexGrid.C1FlexGrid, ByVal row As Integer)
        ' Select only makes row the current cell at column 1. OnClick is protected on Control, so
        ' reflection calls it to raise the grid's Click as a user's click would.
        grid.Select(row, 1)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(grid, New Object() {EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub SelectedPatientsOpenInTabsThatKeepTheirGlobals()
        Start()
        CheckIn(1, 10, "1", "1")
        CheckIn(2, 5)
        Dim patients = OpenFromMenu(Of CurrentPatients)(main, "Current Patients")
        ' With the default rules, each name shows as nickname or first name plus last initial.
        ' John, checked in 10 minutes ago, comes before Mary, checked in 5 minutes ago.
        Assert.Equal({"Jack S.", "Mary J."}, Column(patients.fgCurrentPatients, 1))
        ' John's room id 1 shows as R1; Mary has no room, so her cell is "".
        Assert.Equal({"R1", ""}, Column(patients.fgCurrentPatients, 2))
        Assert.Equal(15000, patients.tUpdateTimer.Interval)
        ' Select is clicked before the test picks any row, and the form must stay open. Selecting
        ' row 2 then opens Mary, and Go To Note on a reopened list opens John.
        patients.btnSelect.PerformClick()
        Assert.True(patients.Visible)
        patients.fgCurrentPatients.Select(2, 1)
        patients.btnSelect.PerformClick()
        patients = OpenFromMenu(Of CurrentPatients)(main, "Current Patients")
        patients.fgCurrentPatients.Select(1, 1)
        patients.pbGoToNote.PerformClick()

        Dim tabs = swglobals.gMdiMainTab
        Assert.True(tabs.ShowTabs)
        ' The first tab, Mary's, holds a Summary. John's tab, opened last, is selected, so the
        ' current-patient globals are his.
        Assert.Equal(2, tabs.TabPages.Count)
        Assert.True(tabs.TabPages(0).Controls.OfType(Of Summary)().Any())
        Assert.Equal(1, swglobals.gnCurrentPatientId)
        Assert.Equal(1, swglobals.gnCurrentProviderId)
        Assert.Equal("John Smith", swglobals.glblCurrentPatientText.Text)
        ' Switching to Mary's tab swaps the globals and labels to hers, so each tab keeps its own
        ' patient.
        tabs.SelectedIndex = 0
        Assert.Equal(2, swglobals.gnCurrentPatientId)
        Assert.Equal("Mary Jones", swglobals.glblCurrentPatientText.Text)
        Assert.Equal("Visits: 0", swglobals.glblNoVisitsText.Text)
        ' ClosePage is non-public and is invoked by reflection. Closing Mary's tab restores John's
        ' globals; closing the last tab clears the patient id to 0 and the label to "".
        Dim closePage = tabs.GetType().GetMethod("ClosePage", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        closePage.Invoke(tabs, New Object() {tabs.TabPages(0)})
        Assert.Equal(1, swglobals.gnCurrentPatientId)
        Assert.Equal(1, swglobals.gnCurrentProviderId)
        closePage.Invoke(tabs, New Object() {tabs.TabPages(0)})
        Assert.Equal(0, swglobals.gnCurrentPatientId)
        Assert.Equal("", swglobals.glblCurrentPatientText.Text)
    End Sub

    <Theory>
    <InlineData("IL", "Combine", False, "J. Smith", "M. Jones")>
    <InlineData("", "Combine", True, "John ""Jack"" Smith", "Mary K Jones")>
    <InlineData("FI", "", True, "John S.", "Mary K J.")>
    Public Sub CheckedInNamesFollowTheDisplayRules(ByVal nameRule As String, ByVal nickRule As String, ByVal middle As Boolean, ByVal john As String, ByVal mary As String)
        Start()
        swglobals.gCurrentPatientsNameDisplayRule = nameRule
        swglobals.gNickNameRule = nickRule
        CheckIn(1, 10)
        CheckIn(2, 5)
        ' DisplayMiddleName is set through WithSettings, and the list is opened inside the lambda
        ' so that it sees that value.
        WithSettings(Sub()
                         Dim patients = OpenFromMenu(Of CurrentPatients)(main, "Current Patients")
                         Assert.Equal({john, mary}, Column(patients.fgCurrentPatients, 1))
                     End Sub, "DisplayMiddleName", If(middle, "Y", ""))
    End Sub

    <Fact>
    Public Sub ProviderFilterAndSortOrderApplyAndTheFilterIsKept()
        Start()
        CheckIn(1, 10, "null", "1")
        CheckIn(2, 5, "null", "2")
        Dim patients = OpenFromMenu(Of CurrentPatients)(main, "Current Patients")
        Assert.Equal({"Jack S.", "Mary J."}, Column(patients.fgCurrentPatients, 1))
        ' Sorting by name puts Jones before Smith, reversing the check-in order.
        patients.rbSortPatientName.Checked = True
        Assert.Equal({"Mary J.", "Jack S."}, Column(patients.fgCurrentPatients, 1))
        ' Filtering on provider 2 leaves only Mary. The filter and the combo text survive closing
        ' and reopening the form.
        patients.cmbProvider.SelectedValue = 2
        Assert.Equal({"Mary J."}, Column(patients.fgCurrentPatients, 1))
        patients.Close()
        patients = OpenFromMenu(Of CurrentPatients)(main, "Current Patients")
        Assert.Equal("Lee Baker", patients.cmbProvider.Text)
        Assert.Equal({"Mary J."}, Column(patients.fgCurrentPatients, 1))
        ' Index 0, the blank entry, clears the filter, and the cleared state also survives a
        ' reopen.
        patients.cmbProvider.SelectedIndex = 0
        Assert.Equal({"Jack S.", "Mary J."}, Column(patients.fgCurrentPatients, 1))
        patients.Close()
        patients = OpenFromMenu(Of CurrentPatients)(main, "Current Patients")
        Assert.Equal("", patients.cmbProvider.Text)
        Assert.Equal({"Jack S.", "Mary J."}, Column(patients.fgCurrentPatients, 1))
    End Sub

    <Fact>
    Public Sub CheckInsWithoutAVisitAreMissedVisitsThatCanBeRemoved()
        Start()
        ' 60 * 24 * 3 is 4320 minutes, which makes John's checked-out visit three days old.
        CheckIn(1, 60 * 24 * 3, status:="CheckedOut")
        CheckIn(2, 5)
        Execute("insert into cases (patient_id, case_id, provider_id) values (2, 20, 2)")
        Execute("insert into visits values (2, 20, 200, 1, date('now', 'localtime'), 'N')")
        Dim patients = OpenFromMenu(Of CurrentPatients)(main, "Current Patients")
        patients.rbIncompleteNotes.Checked = True
        Dim grid = patients.fgIncompleteNotes
        ' Mary's check-in has today's visit: only her incomplete note shows; John's check-in is missed.
        Assert.Equal({"Mary Jones", "Jack Smith"}, Column(grid, 3))
        ' Row 1's provider column shows Lee Baker, the provider on Mary's case.
        Assert.Equal("Lee Baker", grid(1, 4))
        ' Row 1, Mary's incomplete note, must leave Remove disabled, while row 2, John's missed
        ' visit, enables it. Removing it deletes his checked_in row and disables Remove again.
        ClickRow(grid, 1)
        Assert.False(patients.pbRemove.Enabled)
        ClickRow(grid, 2)
        Assert.True(patients.pbRemove.Enabled)
        AnsweringYes(Sub() patients.pbRemove.PerformClick())
        Assert.Equal({"Mary Jones"}, Column(grid, 3))
        Assert.False(patients.pbRemove.Enabled)
        Assert.Equal(0, CInt(Scalar("select count(*) from checked_in where patient_id = 1")))
    End Sub

    <Fact>
    Public Sub SummaryShowsCaseImageInkTreatmentsAndLatestDiagnoses()
        Start()
        ' One stroke from (10,10) to (60,40), in the ink stand-in's saved form.
        Execute("insert into cases (patient_id, case_id, provider_id, case_type_id, status, chief_complaint, medical_history, contraindications, summary_image) values " &
                "(1, 10, 1, 2, 'Active', 'Low back pain', 'Asthma', 'Osteoporosis', X'01000000020000000A0000000A0000003C00000028000000')")
        ' Two visits are added. The treatment and tolerance go on visit 101, the later one, and
        ' both diagnoses go on visit 100.
        Execute("insert into visits values (1, 10, 100, 1, '2024-03-01', 'Y'), (1, 10, 101, 1, '2024-03-08', 'Y')")
        Execute("insert into treatments values (5, 'Adjustment')")
        Execute("insert into phys_exam_daily_treatments_detail values (1, 1, 10, 101, 'Lumbar', 'L4', 5)")
        Execute("insert into phys_exam_daily_treatments values (1, 10, 101, 'Well')")
        Execute("insert into diagnostic_codes (diagnostic_id, code, description) values (7, 'M54.5', 'Low back pain'), (8, 'M99.03', 'Lumbar')")
        Execute("insert into phys_exam_diagnosis values (1, 10, 100, 7), (1, 10, 100, 8)")
        Dim picture As New Bitmap(200, 100)
        ' The bitmap stored in gCaseImages under key 1 must be the very object the summary shows,
        ' with the one stroke loaded over it.
        swglobals.gCaseImages(1) = picture
        main.OpenPatient(1)

        Dim summary = swglobals.gMdiMainTab.SelectedTab.Controls.OfType(Of Summary)().Single()
        Assert.Same(picture, summary.ipMain.Image)
        Assert.Equal(1, summary.ipMain.Ink.Strokes.Count)
        Assert.NotNull(summary.picMain.Image)
        ' Row 1 of the treatments grid holds the area, the level and the treatment name looked up
        ' from id 5.
        Assert.Equal({"Lumbar", "L4", "Adjustment"}, {summary.fgTreatments(1, 0), summary.fgTreatments(1, 1), summary.fgTreatments(1, 2)})
        Assert.Equal("Well", summary.txtTolerated.Text)
        ' Diagnoses show one per line, code and description tab-separated, with CRLF between lines
        ' and none at the end.
        Assert.Equal("M54.5" & vbTab & "Low back pain" & vbCrLf & "M99.03" & vbTab & "Lumbar", summary.txtDiagnosis.Text)
        Assert.Equal({"Low back pain", "Asthma", "Osteoporosis"}, {summary.SwTextBox1.Text, summary.SwTextBox2.Text, summary.txtContraindications.Text})
        ' Expand sets the picture panel to 635×520. A second click shrinks it again and the button
        ' reads Expand.
        summary.pbExpandContract.PerformClick()
        Assert.Equal(New Size(635, 520), summary.pnlPicture.Size)
        summary.pbExpandContract.PerformClick()
        Assert.Equal("Expand", summary.pbExpandContract.Text)
        Assert.NotEqual(New Size(635, 520), summary.pnlPicture.Size)
    End Sub

    <Fact>
    Public Sub SearchedPatientIsCheckedInOnceAndCheckedOut()
        Start()
        swglobals.gLaunchCheckinAssignments = True
        Dim checkInOut = OpenFromMenu(Of CheckInOut)(main, "Check In/Out")
        ' John is searched for and selected twice. A count of 1 shows that checking in an already
        ' checked-in patient adds no row. DoEvents lets queued UI messages run between passes.
        For i As Integer = 1 To 2
            checkInOut.pbSearch.PerformClick()
            Dim search = main.MdiChildren.OfType(Of Melralin.Solutions.chirowrite.patient.PatientSearch)().Single()
            search.Controls.OfType(Of TextBox)().First().Text = "Smi"
            search.Controls.OfType(Of Button)().First(Function(b) b.Text = "Find").PerformClick()
            search.Controls.OfType(Of Button)().First(Function(b) b.Text = "Select").PerformClick()
            Application.DoEvents()
        Next
        Assert.Equal(1, CInt(Scalar("select count(*) from checked_in where patient_id = 1 and status = 'CheckedIn'")))
        Assert.Equal("Smith", checkInOut.lvCheckedIn.Items(0).SubItems(1).Text)
        ' launch_checkin_assignments: the assign dialog opened by itself for the checked-in patient.
        Assert.Contains("Jack Smith", main.MdiChildren.OfType(Of CheckInAssign)().First().lblName.Text)
        checkInOut.lvCheckedIn.Items(0).Selected = True
        ' Check-out changes the row's status rather than deleting it, and the checked-in list
        ' empties.
        checkInOut.pbCheckOut.PerformClick()
        Assert.Equal("CheckedOut", Scalar("select status from checked_in where patient_id = 1"))
        Assert.Empty(checkInOut.lvCheckedIn.Items)
    End Sub

    <Fact>
    Public Sub AssignmentSavesRoomProviderAndToggledVisitReason()
        Start()
        CheckIn(2, 5)
        Dim checkInOut = OpenFromMenu(Of CheckInOut)(main, "Check In/Out")
        checkInOut.lvCheckedIn.Items(0).Selected = True
        checkInOut.pbAssignRoom.PerformClick()
        Dim assign = main.MdiChildren.OfType(Of CheckInAssign)().Single()
        ' Room row 1 is room id 2, shown as R2, and provider row 0 is id 1. The visit reason
        ' clicks end with row 0 clicked twice, and visit_type_id is left null, which ifnull turns
        ' into "". Save also closes the dialog.
        ClickRow(assign.fgRooms, 1)
        ClickRow(assign.fgProviders, 0)
        ClickRow(assign.fgVisitReasons, 1)
        ClickRow(assign.fgVisitReasons, 0)
        ClickRow(assign.fgVisitReasons, 0)
        assign.swButtonSave.PerformClick()
        Assert.Equal("2,1,", Scalar("select room_id || ',' || provider_id || ',' || ifnull(visit_type_id, '') from checked_in"))
        Assert.Equal("R2", checkInOut.lvCheckedIn.Items(0).SubItems(4).Text)
        Assert.False(main.MdiChildren.OfType(Of CheckInAssign)().Any())
    End Sub

    <Fact>
    Public Sub WaitingRoomListsRoomsFirstAndSoundsEachCallOnce()
        Start()
        ' Ann is checked out, so she must not appear: grid row 2 stays empty.
        Execute("insert into patient (patient_id, first_name, last_name) values (3, 'Ann', 'Brown')")
        CheckIn(2, 30, sound:="'Y'")
        CheckIn(1, 20, "1", sound:="'Y'")
        CheckIn(3, 10, status:="CheckedOut")
        Dim room = OpenFromMenu(Of WaitingRoom)(main, "Waiting Room")
        ' Polls for up to 7 s, with DoEvents letting the form's timers fire. The grid is expected
        ' to fill no sooner than 4 s after the form opens.
        Dim waited = Diagnostics.Stopwatch.StartNew()
        While room.fgWaitingRoom.Rows.Count = 0 AndAlso waited.ElapsedMilliseconds < 7000
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
        Assert.InRange(waited.ElapsedMilliseconds, 4000, 7000)
        Dim rows = Enumerable.Range(0, 2).Select(Function(r) room.fgWaitingRoom(r, "name") & "|" & room.fgWaitingRoom(r, "room") & "|" & room.fgWaitingRoom(r, "sound")).ToArray()
        ' Jack, who has a room, is listed before Mary, who checked in earlier, and both rows carry
        ' the sound flag.
        Assert.Equal({"Jack S.|R1|Y", "Mary J||Y"}, rows)
        Assert.Null(room.fgWaitingRoom(2, "name"))
        ' Once the rows are shown, every sound flag is cleared in the table, so a later Populate
        ' shows row 0 with no sound and each call sounds only once.
        Assert.Equal(0, CInt(Scalar("select count(*) from checked_in where sound is not null")))
        room.Populate()
        Assert.Null(room.fgWaitingRoom(0, "sound"))
    End Sub

End Class
