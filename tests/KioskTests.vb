Imports System.Reflection

''' <summary>
''' The kiosk (chirowrite.exe /kiosk): check-in by phone and PIN, PIN set, patient choice,
''' barcode scan, language; and the rules they rest on (outcomes, cases, phone patterns).
''' </summary>
Public Class KioskTests
    Implements IDisposable

    ' A complaint at each visit: the patient is a returning one.
    Private Const Complaints As String = "insert into image_areas (image_id, image_areas_id, description) values (1, 5, 'Neck'); " & _
        "insert into patient_complaints select patient_id, case_id, visit_id, 1, 5, 'Upper neck', 1, 'Sharp', 'Left' from visits"

    Private main As chirowrite.MainWindow
    Private kiosk As chirowrite.KioskWelcome

    ' The start of StartProgram(kiosk:=True), with kiosk settings and patients in the database
    ' before the welcome screen reads them.
    Private Sub StartKiosk(Optional ByVal sql As String = "")
        ' As in a new process: the kiosk flag one test sets is off.
        swglobals.gCaptureSubjective = False
        ' CloseMessageBoxes comes first, so any message box shown during the start is closed and
        ' cannot block it.
        CloseMessageBoxes()
        ' Execute runs on the connection that NewDatabase opens, so the database has to be made
        ' before the settings are written.
        NewDatabase()
        ' The phone is stored formatted, but the tests type only its digits, as 2125551234. The
        ' caller's sql is appended last, so it runs after these rows: "delete from cases", for
        ' example, removes the one active case.
        Execute("update system_settings set tos_updated = 'Y'; " & _
                "insert into patient (patient_id, first_name, last_name, phone_1, pin) values (1, 'Ann', 'Lee', '(212) 555-1234', '1234'); " & _
                "insert into cases (patient_id, case_id, status) values (1, 1, 'Active'); " & sql)
        Assert.True(chirowrite.Startup.LogIn("admin", "admin"))
        ' The flag is set after LogIn and before StartBehindCheck, so this start opens the welcome
        ' screen that the Single call below requires.
        swglobals.gRunAsKiosk = True
        main = StartBehindCheck()
        ' Cleared again so that messages shown during the start are not counted in CheckIn's
        ' result.
        MessagesShown.Clear()
        kiosk = main.MdiChildren.OfType(Of chirowrite.KioskWelcome)().Single()
    End Sub

    ''' <summary>
    ''' xUnit disposes each test's instance, so this runs after every test here. The
    ''' null-conditional call covers a test that failed before StartKiosk set main. Resetting
    ''' gRunAsKiosk keeps the kiosk flag from reaching later tests.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        main?.Dispose()
        swglobals.gRunAsKiosk = False
    End Sub

    ''' <summary>
    ''' Depth-first search by Name through nested controls, returning the first match in Controls
    ''' order, or Nothing when no control has that name.
    ''' </summary>
    Private Shared Function Ctl(ByVal parent As Control, ByVal name As String) As Control
        For Each c As Control In parent.Controls
            If c.Name = name Then Return c
            Dim found = Ctl(c, name)
            If found IsNot Nothing Then Return found
        Next
        Return Nothing
    End Function

    Private Shared Sub Click(ByVal parent As Control, ByVal name As String)
        ' A missing name gives Nothing, so PerformClick throws; a control with that name that is
        ' not a Button makes CType throw.
        CType(Ctl(parent, name), Button).PerformClick()
    End Sub

    ''' <summary>
    ''' Each character clicks the button named btn plus that character, so "12" clicks btn1 and then
    ''' btn2.
    ''' </summary>
    Private Shared Sub Press(ByVal parent As Control, ByVal digits As String)
        For Each c As Char In digits
            Click(parent, "btn" & c)
        Next
    End Sub


    ''' <summary>
    ''' Pumps messages in 20 ms steps until the condition holds or 10 seconds pass. A timeout
    ''' returns silently, so the caller must assert afterwards.
    ''' </summary>
    Private Shared Sub Pump(ByVal until As Func(Of Boolean))
        Dim stopAt = DateTime.Now.AddSeconds(10)
        While Not until() AndAlso DateTime.Now < stopAt
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
    End Sub

    ''' <summary>
    ''' Nothing when no flow is open; SingleOrDefault throws if two are open.
    ''' </summary>
    Private Function Flow() As Melralin.Solutions.WorxFlow.KioskFlow
        Return main.MdiChildren.OfType(Of Melralin.Solutions.WorxFlow.KioskFlow)().SingleOrDefault()
    End Function

    ''' <summary>
    ''' Expected texts come from the database rather than literals: language_id 2 when spanish,
    ''' otherwise 1.
    ''' </summary>
    Private Shared Function Text(ByVal controlId As Integer, ByVal spanish As Boolean) As String
        Return CStr(Scalar("select translation_str from language_translations where control_id = " & controlId & " and language_id = " & If(spanish, 2, 1)))
    End Function

    ' Check In with the keypad; the texts of the message boxes and large messages it shows.
    Private Function CheckIn(ByVal phone As String, ByVal pin As String) As List(Of String)
        ' Large messages are collected first and message boxes after them, so a caller comparing
        ' arrays depends on this order.
        Dim shown As New List(Of String)
        ' Until the Using ends, each modal LargeMessage hands the text of its first control to the
        ' list and is then closed, so CheckIn cannot hang on one.
        Using WhenShown(Of chirowrite.LargeMessage)(
            Sub(dlg)
                shown.Add(dlg.Controls(0).Text)
                dlg.Close()
            End Sub)
            ' The order matters: phone digits, then pbEnterPIN to move entry to the PIN, then the
            ' PIN digits, then Check In.
            Press(kiosk, phone)
            Click(kiosk, "pbEnterPIN")
            Press(kiosk, pin)
            Click(kiosk, "btnCheckIn")
        End Using
        ' These are the message boxes the closer timer caught since StartKiosk last cleared
        ' MessagesShown.
        shown.AddRange(MessagesShown)
        Return shown
    End Function

    ' Without subjective capture a returning patient's visit still starts; no complaint is copied.
    <Theory>
    <InlineData("Y", "Upper neck")>
    <InlineData("N", Nothing)>
    Public Sub CheckInRunsTheCaseFlowAndChecksThePatientIn(ByVal capture As String, ByVal complaint As String)
        ' The capture flag comes from the case. Visit 1 plus the complaint rows make Ann a
        ' returning patient. final_screen_seconds is 1 so the flow can close within Pump's 10
        ' seconds.
        StartKiosk("update kiosk_settings set capture_subjective = '" & capture & "', final_screen_seconds = 1; " & _
                   "insert into visits values (1, 1, 7, 1, '2024-03-01 00:00:00', 'Y'); " & Complaints)
        Assert.Empty(CheckIn("2125551234", "1234"))

        Assert.Equal("Ann Lee", Flow().Text)
        Assert.Equal(1L, Scalar("select count(*) from k_visits where patient_id = 1 and case_id = 1"))
        ' With "Y" the earlier visit's "Upper neck" is copied. With "N" no row exists, so Scalar
        ' returns Nothing, which matches the Nothing in the data.
        Assert.Equal(complaint, Scalar("select location from k_patient_complaints where patient_id = 1 and case_id = 1 and visit_id = 1 and image_areas_id = 5"))
        ' The flow's single panel holds one Next button, which is clicked until it disables at the
        ' flow's last step.
        Dim nextButton = Flow().Controls.OfType(Of Panel)().Single().Controls.OfType(Of Button)().Single(Function(b) b.Text = "Next")
        While nextButton.Enabled
            nextButton.PerformClick()
        End While
        Assert.Equal(1L, Scalar("select count(*) from checked_in where patient_id = 1 and status = 'CheckedIn'"))
        ' Pump returns silently on timeout, so the following Assert.Null is what fails if the flow
        ' stays open.
        Pump(Function() Flow() Is Nothing)
        Assert.Null(Flow())
        Assert.True(kiosk.Visible)
        ' The welcome screen is shown again with an empty phone box, ready for the next patient.
        Assert.Equal("", Ctl(kiosk, "txtPhone").Text)
    End Sub

    ''' <summary>
    ''' Each case maps to a message id: six phone digits gives 168, a two-digit PIN in Spanish gives
    ''' 169, a wrong PIN gives 167. No case at all, or a second case with a null status beside the
    ''' active one, gives 165.
    ''' </summary>
    <Theory>
    <InlineData("", "212555", "1234", False, 168)>
    <InlineData("", "2125551234", "12", True, 169)>
    <InlineData("", "2125551234", "9999", False, 167)>
    <InlineData("delete from cases", "2125551234", "1234", True, 165)>
    <InlineData("insert into cases (patient_id, case_id, status) values (1, 2, null)", "2125551234", "1234", False, 165)>
    Public Sub CheckInRefusalsShowTheKioskMessageInTheChosenLanguage(ByVal sql As String, ByVal phone As String, ByVal pin As String, ByVal spanish As Boolean, ByVal controlId As Integer)
        StartKiosk(sql)
        ' The language is switched before check-in, so the Spanish translation is expected.
        If spanish Then Click(kiosk, "btnLanguagePref")
        ' Exactly one message may be shown, and it must equal that translation.
        Assert.Equal({Text(controlId, spanish)}, CheckIn(phone, pin).ToArray())
        Assert.Null(Flow())
        Assert.Equal(0L, Scalar("select count(*) from k_visits"))
    End Sub

    ' With several active cases the one marked kiosk_case is used.
    <Fact>
    Public Sub SeveralActiveCasesUseTheKioskCase()
        ' Case 2 is Active with kiosk_case 'Y' beside Active case 1; case 3 has a null status and
        ' kiosk_case 'N'. The visit must go to case 2.
        StartKiosk("insert into cases (patient_id, case_id, status, kiosk_case) values (1, 2, 'Active', 'Y'), (1, 3, null, 'N')")
        Assert.Empty(CheckIn("2125551234", "1234"))
        Assert.Equal(2, Scalar("select case_id from k_visits where patient_id = 1"))
    End Sub

    <Fact>
    Public Sub PhonePatternsFindPatientsByOtherPhoneFormats()
        ' Ann's only number is now the mobile '212-555-1234'. The typed digits must reach it
        ' through phone_pattern_2, because phone_1 is null.
        StartKiosk("update patient set phone_1 = null, mobile_phone_1 = '212-555-1234'; update kiosk_settings set phone_pattern_2 = 'XXX-XXX-XXXX'")
        Assert.Empty(CheckIn("2125551234", "1234"))
        Assert.NotNull(Flow())
    End Sub

    ''' <summary>
    ''' Typing PIN 0000 leads to setting a new one. A match saves 4321. A mismatch, three digits, or
    ''' 0000 itself is refused with a message. The last case has patient 9 already holding 4321
    ''' under a unique index, so the database's constraint text is what is shown.
    ''' </summary>
    <Theory>
    <InlineData("4321", "4321", Nothing)>
    <InlineData("4321", "4312", "The password verify does not match the password entered.")>
    <InlineData("432", "432", "The password entered must be 4 digits long.")>
    <InlineData("0000", "0000", "The password entered cannot be '0000'.")>
    <InlineData("4321", "4321", "Abort due to constraint violation UNIQUE constraint failed: patient.pin", "insert into patient (patient_id, pin) values (9, '4321'); create unique index pin_once on patient (pin)")>
    Public Sub PinZeroSetsANewPin(ByVal newPin As String, ByVal verify As String, ByVal refusal As String, Optional ByVal sql As String = "")
        StartKiosk(sql)
        Dim shown As New List(Of String)
        Using WhenShown(Of chirowrite.KioskPassword)(
            Sub(dlg)
                ' The new PIN goes to the box focused on opening; focus then moves to
                ' txtVerifyPassword before the verify digits.
                Press(dlg, newPin)
                Ctl(dlg, "txtVerifyPassword").Focus()
                Press(dlg, verify)
                Click(dlg, "pbSave")
                ' Line breaks become spaces so multi-line texts compare with the one-line
                ' expectations.
                shown.AddRange(MessagesShown.Select(Function(m) m.Replace(vbCrLf, " ")))
                ' A refused dialog stays open; Cancel closes it so that CheckIn can return.
                If dlg.Visible Then Click(dlg, "pbCancel")
            End Sub)
            CheckIn("2125551234", "0000")
        End Using
        ' The PIN becomes 4321 only on success; every refusal leaves Ann's 1234.
        Assert.Equal(If(refusal Is Nothing, "4321", "1234"), Scalar("select pin from patient where patient_id = 1"))
        Assert.Equal(refusal Is Nothing, Flow() IsNot Nothing)
        Assert.Equal(If(refusal Is Nothing, {}, {refusal}), shown.ToArray())
    End Sub

    <Fact>
    Public Sub SeveralPatientsOnOnePhoneAreChosenFrom()
        ' Bob shares Ann's phone and PIN, so one check-in finds two patients.
        StartKiosk("insert into patient (patient_id, first_name, last_name, phone_1, pin) values (2, 'Bob', 'Lee', '(212) 555-1234', '1234'); " & _
                   "insert into cases (patient_id, case_id, status) values (2, 4, 'Active')")
        ' A tap on the second name (rows are 70 high) or on none, then Continue.
        Dim choose = Function(tap As Boolean) WhenShown(Of chirowrite.KioskSelectPatient)(
            Sub(dlg)
                Dim grid = Ctl(dlg, "fgNames")
                If tap Then
                    ' The protected OnMouseDown and OnClick are invoked through reflection. With
                    ' 70-high rows counted from 0, y = 105 falls within 70 to 139, the second row,
                    ' which is Bob.
                    GetType(Control).GetMethod("OnMouseDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(grid, {New MouseEventArgs(MouseButtons.Left, 1, 100, 105, 0)})
                    GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(grid, {EventArgs.Empty})
                End If
                ' pbSave is the Continue button.
                Click(dlg, "pbSave")
            End Sub)
        Using choose(True)
            Assert.Empty(CheckIn("2125551234", "1234"))
        End Using
        Assert.Equal("Bob Lee", Flow().Text)
        Assert.Equal(4, Scalar("select case_id from k_visits where patient_id = 2"))
        ' The next family chooses nobody and starts over.
        Flow().Close()
        Using choose(False)
            ' Continuing with nobody chosen asks to start over. AnsweringYes answers Yes and
            ' returns both texts in order: the question, then message 167.
            Assert.Equal({"No patients have been selected. Are you sure you wish to continue and start over?", Text(167, False)}, AnsweringYes(Sub() CheckIn("2125551234", "1234")))
        End Using
        Assert.Null(Flow())
    End Sub

    <Theory>
    <InlineData("A100", Nothing)>
    <InlineData("Z999", "No patient was found for this card ( Z999)")>
    Public Sub ScannedCardOpensThatPatientsFlow(ByVal scanned As String, ByVal message As String)
        ' Ann's card is A100, so only that scan matches.
        StartKiosk("update patient set scanned_id = 'A100' where patient_id = 1")
        ' The protected OnKeyPress of the welcome screen is invoked through reflection, as a card
        ' reader's keystrokes would arrive.
        Dim keyPress = GetType(Control).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance)
        ' The scan arrives as a form feed, the card text and a line feed, one key press each.
        For Each c As Char In ControlChars.FormFeed & scanned & ControlChars.Lf
            keyPress.Invoke(kiosk, {New KeyPressEventArgs(c)})
        Next
        Assert.Equal(message Is Nothing, Flow() IsNot Nothing)
        ' The refusal shows the card text after a space inside the brackets, as in "( Z999)".
        Assert.Equal(If(message Is Nothing, {}, {message}), MessagesShown.ToArray())
    End Sub

    <Fact>
    Public Sub LanguageButtonSwitchesTheKioskTexts()
        StartKiosk()
        Click(kiosk, "btnLanguagePref")
        ' After one click the button offers the other language, "English", while the other texts
        ' switch to their Spanish translations.
        Assert.Equal({"English", Text(148, True), Text(145, True)}, {Ctl(kiosk, "btnLanguagePref").Text, Ctl(kiosk, "btnCheckIn").Text, Ctl(kiosk, "pbEnterPhone").Text})
        Assert.Equal(Scalar("select welcome_message_kiosk from kiosk_settings where language_id = 2"), Ctl(kiosk, "lblWelcome").Text)
        ' A second click switches everything back to English.
        Click(kiosk, "btnLanguagePref")
        Assert.Equal({"Spanish", Text(148, False), Text(145, False)}, {Ctl(kiosk, "btnLanguagePref").Text, Ctl(kiosk, "btnCheckIn").Text, Ctl(kiosk, "pbEnterPhone").Text})
    End Sub

    ' Returning patients (a visit with complaints) run the case's outcome on every Nth visit
    ' (counting this one and start_visit_count_at), when forced, or after its date.
    <Theory>
    <InlineData("2", 1, 0, "N", Nothing, True)>
    <InlineData("2", 2, 0, "N", Nothing, False)>
    <InlineData("3", 1, 2, "N", Nothing, True)>
    <InlineData("5", 1, 0, "Y", Nothing, True)>
    <InlineData("2", 2, 0, "N", "2020-01-01 00:00:00", True)>
    Public Sub CaseOutcomeRunsOnItsVisits(ByVal every As String, ByVal visits As Integer, ByVal startAt As Integer, ByVal force As String, ByVal after As String, ByVal runs As Boolean)
        ' Two visits are inserted, and the delete keeps only the first visits-many of them. With
        ' every 2, one earlier visit makes this the second and the outcome runs; two earlier
        ' visits make it the third and it does not. force 'Y' runs it even with every 5, and an
        ' outcome_1_after date in 2020 runs it on the third visit.
        StartKiosk("update cases set outcome_1 = 101, outcome_1_every = '" & every & "', start_visit_count_at = " & startAt & ", force_outcome_1 = '" & force & "', outcome_1_after = " & If(after Is Nothing, "null", "'" & after & "'") & "; " & _
                   "insert into visits values (1, 1, 1, 1, '2024-03-01 00:00:00', 'Y'), (1, 1, 2, 1, '2024-03-08 00:00:00', 'Y'); delete from visits where visit_id > " & visits & "; " & Complaints)
        CheckIn("2125551234", "1234")
        ' The outcome is queued as its negative, -101.
        Assert.Equal(runs, swglobals.gKioskOutcomeToRun.Contains(-101))
    End Sub

    ' Without outcomes on the case the kiosk's own outcome_N_every applies; new cases get the default.
    <Theory>
    <InlineData("update kiosk_settings set outcome_1 = 102, outcome_1_every = '2'", True, -102)>
    <InlineData("update kiosk_settings set outcome_1 = 102, outcome_1_every = '3'", True, 0)>
    <InlineData("update kiosk_settings set default_outcome = 103", False, -103)>
    Public Sub KioskOutcomesApplyWithoutCaseOutcomes(ByVal sql As String, ByVal returning As Boolean, ByVal expected As Integer)
        ' Only returning patients get a visit and complaints. With every 2 and one visit, kiosk
        ' outcome 102 runs; with every 3 it does not. A new patient gets default outcome 103.
        StartKiosk(sql & If(returning, "; insert into visits values (1, 1, 1, 1, '2024-03-01 00:00:00', 'Y'); " & Complaints, ""))
        CheckIn("2125551234", "1234")
        ' An expected 0 means nothing may be queued; otherwise the queue must hold exactly that
        ' one negated id.
        Assert.Equal(If(expected = 0, {}, {expected}), swglobals.gKioskOutcomeToRun.Cast(Of Integer)().ToArray())
    End Sub

End Class
