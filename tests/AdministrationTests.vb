Imports System.Reflection
Imports chirowrite

''' <summary>
''' Custom dictionary, medication codes, announcements, time sync, preferences, password.
''' </summary>
Public Class AdministrationTests
    Implements IDisposable

    Private main As MainWindow

    ''' <summary>
    ''' xUnit builds a fresh instance of this class for each test, so this runs before every test.
    ''' The three global DataSets are replaced with empty ones before the program starts, so the new
    ''' main window does not read leftovers from an earlier test. Message boxes are closed both
    ''' before and after start-up, so each test begins with none showing.
    ''' </summary>
    Public Sub New()
        swglobals.dsWorkFlow = New DataSet
        swglobals.dsSubjectiveOptions = New DataSet
        swglobals.dsComboBoxes = New DataSet
        CloseMessageBoxes()
        main = StartProgram()
        CloseMessageBoxes()
    End Sub

    ''' <summary>
    ''' Puts the program clock offset back to zero and the employee id back to 1. It then disposes
    ''' whichever main window is in the field, which may be the one the announcements test started
    ''' itself.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        swglobals.gTimeOfDayOffset = TimeSpan.Zero
        swglobals.gnEmployeeId = 1
        main.Dispose()
    End Sub

    ''' <summary>
    ''' Reads one named column from each data row and skips row 0, the header. With a header plus
    ''' two rows, Range(1, 2) reads rows 1 and 2; a grid holding only the header gives an empty
    ''' array. CStr turns an empty cell into "".
    ''' </summary>
    Private Shared Function Column(ByVal grid As C1.Win.C1FlexGrid.C1FlexGrid, ByVal name As String) As String()
        Return Enumerable.Range(1, grid.Rows.Count - 1).Select(Function(r) CStr(grid(r, name))).ToArray()
    End Function

    <Fact>
    Public Sub CustomWordsAreAddedEditedAndRemoved()
        ' The seeded word takes id 7, so the new word is expected at id 8. Checking id 8 again
        ' after the edit shows that editing rewrites that row rather than adding one.
        Execute("insert into custom_dictionary values (7, 'cervical')")
        Dim list = OpenFromMenu(Of CustomDictionary)(main, "Custom Dictionary")
        list.btnNew.PerformClick()
        Dim edit = Opened(Of CustomDictionaryEdit)(main)
        edit.txtWord.Text = "lumbosacral"
        edit.swButtonSave.PerformClick()
        Assert.Equal("lumbosacral", Scalar("select word from custom_dictionary where custom_id = 8"))
        ' The open list shows the new word without being reopened.
        Assert.Equal({"cervical", "lumbosacral"}, Column(list.fgWords, "word"))

        ' Row 2 is the second data row, the word just added, so the edit form must open holding
        ' its text.
        list.fgWords.Row = 2
        list.btnEdit.PerformClick()
        edit = Opened(Of CustomDictionaryEdit)(main)
        Assert.Equal("lumbosacral", edit.txtWord.Text)
        edit.txtWord.Text = "thoracic"
        edit.swButtonSave.PerformClick()
        Assert.Equal("thoracic", Scalar("select word from custom_dictionary where custom_id = 8"))
        Assert.Equal({"cervical", "thoracic"}, Column(list.fgWords, "word"))

        ' Row 1 is "cervical". After the click, made inside AnsweringYes, both the grid and the
        ' table hold only the edited word.
        list.fgWords.Row = 1
        AnsweringYes(Sub() list.btnRemove.PerformClick())
        Assert.Equal({"thoracic"}, Column(list.fgWords, "word"))
        Assert.Equal(1, CInt(Scalar("select count(*) from custom_dictionary")))
    End Sub

    <Fact>
    Public Sub EmptyCustomWordIsRefused()
        OpenFromMenu(Of CustomDictionary)(main, "Custom Dictionary").btnNew.PerformClick()
        Dim edit = Opened(Of CustomDictionaryEdit)(main)
        ' Saving with the word box empty must show exactly that one message, insert nothing and
        ' leave the edit form open.
        edit.swButtonSave.PerformClick()
        Assert.Equal({"You must add a custom word before saving."}, MessagesShown)
        Assert.Equal(0, CInt(Scalar("select count(*) from custom_dictionary")))
        Assert.False(edit.IsDisposed)
    End Sub

    <Fact>
    Public Sub DictionaryFileListsTheTableWordsSorted()
        ' The words go in out of alphabetical order, so the file's order can only come from
        ' sorting.
        Execute("insert into custom_dictionary values (1, 'thoracic'), (2, 'cervical'), (3, 'lumbar')")
        ' InitDictionary is a non-public instance method, so it is called by reflection on a new
        ' ApplicationInit. The file it writes beside the executable must list the words one per
        ' line, A to Z.
        GetType(ApplicationInit).GetMethod("InitDictionary", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(New ApplicationInit, Nothing)
        Assert.Equal({"cervical", "lumbar", "thoracic"}, File.ReadAllLines(Path.Combine(Application.StartupPath, "custom.dct")))
    End Sub

    <Fact>
    Public Sub MedicationCodesAreAddedEditedAndRemoved()
        ' Nothing is seeded here, so the first saved code is expected at id 1.
        Dim list = OpenFromMenu(Of MedicationCodes)(main, "Medication Codes")
        list.btnNew.PerformClick()
        Dim edit = Opened(Of MedicationCodesEdit)(main)
        edit.txtDescription.Text = "Ibuprofen 800 mg"
        edit.txtCode.Text = "IBU800"
        edit.swButtonSave.PerformClick()
        Assert.Equal("IBU800", Scalar("select code from medication_code where medication_code_id = 1"))
        Assert.Equal({"Ibuprofen 800 mg"}, Column(list.fgMedicationCodes, "description"))

        list.fgMedicationCodes.Row = 1
        list.btnEdit.PerformClick()
        edit = Opened(Of MedicationCodesEdit)(main)
        edit.txtCode.Text = "IBU-800"
        edit.swButtonSave.PerformClick()
        Assert.Equal({"IBU-800"}, Column(list.fgMedicationCodes, "code"))

        list.fgMedicationCodes.Row = 1
        AnsweringYes(Sub() list.btnRemove.PerformClick())
        ' A count of 1 means only the header row is left.
        Assert.Equal(1, list.fgMedicationCodes.Rows.Count)
        Assert.Equal(0, CInt(Scalar("select count(*) from medication_code")))
    End Sub

    ' At start the announcements not hidden show, newest first, a page each; the list's View
    ' shows one; Don't show again is kept per page and saved on close.
    <Fact>
    Public Sub AnnouncementsShowAtStartAndDontShowIsSaved()
        ' With dont_show cleared, every announcement may show at start. The constructor's window
        ' is replaced by one from StartBehindCheck, and that start is expected to open the viewer
        ' itself.
        Execute("update announcements set dont_show = null")
        main.Dispose()
        main = StartBehindCheck()
        Dim viewer = Opened(Of AnnouncementsViewer)(main)
        Assert.Equal("1 of 2", viewer.lblPageCount.Text)
        Assert.False(viewer.btnPrev.Enabled)
        ' The box is ticked on page 1, and page 2 then shows its own unticked box. Going back
        ' finds page 1 still ticked, which shows the state is held per page.
        viewer.cbDontShow.Checked = True
        viewer.btnNext.PerformClick()
        Assert.Equal("2 of 2", viewer.lblPageCount.Text)
        Assert.False(viewer.cbDontShow.Checked)
        Assert.False(viewer.btnNext.Enabled)
        viewer.btnPrev.PerformClick()
        Assert.True(viewer.cbDontShow.Checked)
        viewer.Close()
        ' Newest first makes page 1 announcement id 2, so the saved tick lands on id 2. Id 1, left
        ' unticked on page 2, stays null.
        Assert.IsType(Of DBNull)(Scalar("select dont_show from announcements where announcement_id = 1"))

        Dim list = OpenFromMenu(Of Announcements)(main, "Announcements")
        ' The list is ordered newest first, so id 2 comes above id 1. Its dont_show column holds
        ' the save made when the viewer closed.
        Assert.Equal({"2", "1"}, Column(list.fgAnnouncements, "id"))
        Assert.Equal({"Y", ""}, Column(list.fgAnnouncements, "dont_show"))
        ' Row 2 is id 1. View opens a viewer holding just that announcement, hence "1 of 1".
        list.fgAnnouncements.Row = 2
        list.pbView.PerformClick()
        viewer = Opened(Of AnnouncementsViewer)(main)
        Assert.Equal("1 of 1", viewer.lblPageCount.Text)
        viewer.cbDontShow.Checked = True
        viewer.Close()
        ' Closing this viewer saves id 1, and the open list shows it without being reopened.
        Assert.Equal({"Y", "Y"}, Column(list.fgAnnouncements, "dont_show"))
        ' With both announcements hidden, a fresh start opens no viewer. The Using block disposes
        ' that extra window.
        Using again = StartBehindCheck()
            Assert.Empty(again.MdiChildren.OfType(Of AnnouncementsViewer)())
        End Using
    End Sub

    ' time-b.nist.gov points at a time server stand-in on a free loopback port.
    <Fact>
    Public Sub TimeSyncWarnsWhenOffAndSyncSetsTheProgramClock()
        Dim server = TimeServer.TimeServer.Start(0)
        ' The host setting takes a name=address:port form, pairing the server name with the
        ' loopback port the server reported.
        swglobals.gTimeServerHost = "time-b.nist.gov=127.0.0.1:" & server.Port
        Try
            ' Moving the program clock a minute ahead puts it about 60 s off the server, well past
            ' the 5-second warning.
            swglobals.TimeOfDay = Now.AddMinutes(1)
            Dim frm = OpenFromMenu(Of TimeSync)(main, "Time Sync")
            Assert.StartsWith("Time is off by 5 or more seconds", frm.txtInfo.Text)
            ' apart gives the absolute seconds between a box's time and the server time. The
            ' database time must be within 2 s of the server, and the program time 58 to 62 s off:
            ' the minute plus slack for timing.
            Dim apart = Function(box As TextBox) Math.Abs((CDate(box.Text) - CDate(frm.txtNistTime.Text)).TotalSeconds)
            Assert.InRange(apart(frm.txtDbTime), 0, 2)
            Assert.InRange(apart(frm.txtLmTime), 58, 62)
            ' Since the database already agrees with the server, Sync must bring the offset back
            ' near zero rather than to -60 s. A newly opened form then shows no warning.
            frm.btnSync.PerformClick()
            Assert.InRange(Math.Abs(swglobals.gTimeOfDayOffset.TotalSeconds), 0, 2)
            Assert.InRange(apart(frm.txtLmTime), 0, 2)
            Assert.DoesNotContain("Time is off", OpenFromMenu(Of TimeSync)(main, "Time Sync").txtInfo.Text)
        Finally
            ' Runs even when an assertion fails, so the server does not outlive the test.
            server.Stop()
        End Try
    End Sub

    ' Saved for the logged-in employee (a row of their own, or a new one); from the next
    ' log in the gradients paint in the scheme's colours.
    <Theory>
    <InlineData("admin", 1)>
    <InlineData("ann", 2)>
    Public Sub ColourSchemeIsSavedAndPaintsFromTheNextLogIn(ByVal user As String, ByVal employeeId As Integer)
        ' Both cases insert ann with the same password as admin, so LogIn must succeed for either
        ' user.
        Execute("insert into employees (employee_id, user_name, password) values (2, 'ann', 'admin')")
        Assert.True(chirowrite.Startup.LogIn(user, "admin"))
        Dim frm = OpenFromMenu(Of Preferences)(main, "Preferences")
        frm.cmbColorScheme.SelectedValue = 3
        frm.swButtonSave.PerformClick()
        Assert.Equal(3, CInt(Scalar("select color_scheme from preferences where employee_id = " & employeeId)))
        ' A count of 1 shows the save leaves exactly one preferences row for that employee, not a
        ' duplicate.
        Assert.Equal(1, CInt(Scalar("select count(*) from preferences where employee_id = " & employeeId)))

        ' A new log in is what picks up the saved scheme. The gradient is then painted across a
        ' 100×10 bitmap.
        Assert.True(chirowrite.Startup.LogIn(user, "admin"))
        Using picture As New Bitmap(100, 10), g As Graphics = Graphics.FromImage(picture), area As New Panel With {.Size = picture.Size}
            swglobals.DrawGradientFromPaint(New PaintEventArgs(g, area.ClientRectangle), area, Drawing2D.LinearGradientMode.Horizontal)
            ' near adds the absolute R, G and B differences at a pixel on row 5 and accepts a
            ' total under 8, which allows for gradient rounding. The left edge must match Honeydew
            ' and the right edge, x 99, DarkSeaGreen.
            Dim near = Function(x As Integer, colour As Color) Math.Abs(picture.GetPixel(x, 5).R - CInt(colour.R)) + Math.Abs(picture.GetPixel(x, 5).G - CInt(colour.G)) + Math.Abs(picture.GetPixel(x, 5).B - CInt(colour.B)) < 8
            Assert.True(near(0, Color.Honeydew) AndAlso near(99, Color.DarkSeaGreen))
        End Using
    End Sub

    ''' <summary>
    ''' Only matching new and verify passwords with the right old password store "s3cret". A
    ''' mismatched verify or a wrong old password shows its own message and leaves "admin" stored.
    ''' Each case expects exactly one message.
    ''' </summary>
    <Theory>
    <InlineData("admin", "s3cret", "s3cret", "Your password has been updated.", "s3cret")>
    <InlineData("admin", "s3cret", "secret", "The Verify Password that you entered does not match the New Password.  Please enter them again.", "admin")>
    <InlineData("wrong", "s3cret", "s3cret", "The Old Password you have entered is invalid.  Please try again or contact your Administrator.", "admin")>
    Public Sub PasswordChangeChecksOldAndVerifiedPassword(ByVal old As String, ByVal newPassword As String, ByVal verify As String, ByVal message As String, ByVal stored As String)
        Dim frm = OpenFromMenu(Of PasswordChange)(main, "Change Password")
        frm.txtOldPassword.Text = old
        frm.txtNewPassword.Text = newPassword
        frm.txtVerifyPassword.Text = verify
        frm.SwButtonGeneric1.PerformClick()
        Assert.Equal({message}, MessagesShown)
        Assert.Equal(stored, Scalar("select password from employees where employee_id = 1"))
    End Sub

End Class
