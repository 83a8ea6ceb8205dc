Imports Melralin.Solutions.Globals.swGlobals
Imports Melralin.Solutions.swdbhelper

''' <summary>
''' Methods here share state mainly through dsWorkFlow and the g-prefixed globals rather than
''' through return values, so any call that reads a global must come after the one that sets it.
''' </summary>
Public Class KioskWelcome
    Inherits Melralin.Solutions.swfrmWfStandard.swfrmWfStandard

    ''' <summary>
    ''' Characters collected from one scanner burst, including the leading form-feed and the
    ''' terminator until they are trimmed off.
    ''' </summary>
    Private ScannedNumber As String
    ''' <summary>
    ''' True from the form-feed that starts a scan until the line-feed or code 3 that ends it; while
    ''' it is set, every keypress is added to ScannedNumber instead of being treated as typing.
    ''' </summary>
    Private bCapturingScan As Boolean
    ''' <summary>
    ''' Keypad target, either txtPhone or txtPIN, switched by pbEnterPhone and pbEnterPIN; Populate,
    ''' Clear Last and Start Over all act on this control.
    ''' </summary>
    Private CurrentControl As C1.Win.C1Input.C1TextBox
    ''' <summary>
    ''' Selects the digit cap in Populate: 10 while the phone number is being entered, 4 for the
    ''' PIN.
    ''' </summary>
    Private bEnteringPhoneNumber As Boolean
    Private bCaptureMedicalHistory As Boolean
    Private bCaptureMVA As Boolean
    Private WelcomeMessageNew As String
    Private WelcomeMessageExisting As String
    Private FinalMessage As String
    Private SignatureMessage As String
    ''' <summary>
    ''' Per-case outcome settings read in BuildPatientFlow from the selected case. Whenever any of
    ''' the three is above zero they replace the kiosk-wide gKioskOutcome values, and the After
    ''' fields hold short-date strings that are parsed back later with CDate.
    ''' </summary>
    Private Outcome1 As Integer
    Private Outcome1Every As String
    Private Outcome1After As String
    Private Outcome2 As Integer
    Private Outcome2Every As String
    Private Outcome2After As String
    Private Outcome3 As Integer
    Private Outcome3Every As String
    Private Outcome3After As String
    ''' <summary>
    ''' Visit-number offset from the case, stored one lower than the database value, so that adding
    ''' the recorded visit count plus one gives the number of today's visit.
    ''' </summary>
    Private StartVisitCountAt As Integer
    ''' <summary>
    ''' Per-case flags; a trimmed value of Y adds the matching outcome whatever the visit number is.
    ''' </summary>
    Private ForceOutcome1 As String
    Private ForceOutcome2 As String
    Private ForceOutcome3 As String
    ''' <summary>
    ''' Alternate phone layouts. Each X in the setting is replaced by 0 before the pattern is used
    ''' as the formatter's EditMask.
    ''' </summary>
    Private PhonePattern1 As String
    Private PhonePattern2 As String
    Private PhonePattern3 As String
    Private OutcomeCategoryIds As String
    ''' <summary>
    ''' Character codes of every key the form receives; only the Cancel button clears this list.
    ''' </summary>
    Private KeysPressed As New ArrayList
    Private bLoadComplete As Boolean
    ''' <summary>
    ''' Language chosen on the welcome screen. The language button toggles it between 1 and 2, and
    ''' ResetLanguage sets it back to 1; it is passed to every translation lookup and message
    ''' dialog.
    ''' </summary>
    Private languageSelectionId As Integer
    Private aLanguageIDList As ArrayList
    ''' <summary>
    ''' Set from the language_selector_top_right setting; decides which of the two stored positions
    ''' the language button takes on Load.
    ''' </summary>
    Private langugeSelectorTopScreen As Boolean
    Private Const itemRowHeight As Integer = 60
    Private btnTopScreenPosition As Point
    Private btnBottomPosition As Point


#Region "Translation and Instructions"

    ''' <summary>
    ''' Separates scanner input from ordinary typing. A form-feed (code 12) opens a capture, the
    ''' following characters accumulate, and a line-feed (10) or code 3 closes it and looks the
    ''' patient up by scanned_id. Example: the burst FF, A, B, 1, LF builds a five-character string,
    ''' and Substring(1, 3) leaves AB1. Keys pressed outside a capture are left unhandled.
    ''' </summary>
    Private Sub KioskWelcome_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Me.KeyPress

        Dim cmd As SqlClient.SqlDataReader
        Dim s As String
        Dim FirstName As String
        Dim LastName As String
        Dim PatientId As Integer
        Dim LanguageId As Integer
        Dim Temp As String

        KeysPressed.Add(Asc(e.KeyChar).ToString)

        ' The opening form-feed clears the buffer. The next step then appends the form-feed
        ' itself, which is why the trim below drops one leading character.
        If e.KeyChar = ControlChars.FormFeed Or Asc(e.KeyChar) = 12 Then
            bCapturingScan = True
            ScannedNumber = ""
            PatientId = -1
        End If

        If bCapturingScan Then
            ScannedNumber = ScannedNumber & e.KeyChar

            If e.KeyChar = ControlChars.Lf Or Asc(e.KeyChar) = 10 Or Asc(e.KeyChar) = 3 Then

                bCapturingScan = False
                ' Drops the leading form-feed and the terminator. If only those two characters
                ' were captured, the result is an empty string.
                ScannedNumber = ScannedNumber.Substring(1, ScannedNumber.Length - 2)

                ' Single quotes in the scanned text are doubled so they stay inside the SQL string
                ' literal.
                s = "select patient_id, first_name, last_name, language_id from patient where scanned_id = '" & ScannedNumber.Replace("'", "''") & "'"
                cmd = dbHelper.ExecuteReader(gDBConnection1, CommandType.Text, s)

                ' Only the first matching row is read. PatientId is a local, so on this
                ' terminating keypress it starts at its default of 0 and stays there when no row
                ' matches.
                If cmd.Read Then
                    PatientId = intNullToEmpty(cmd(0))
                    FirstName = sNullToEmpty(cmd(1))
                    LastName = sNullToEmpty(cmd(2))
                    LanguageId = intNullToEmpty(cmd(3))
                End If
                cmd.Close()

                ' A positive id starts the same check-in path that the keypad uses. Otherwise the
                ' translated not-found text is shown with the scanned value in parentheses.
                If PatientId > 0 Then
                    NewPatientSelected(PatientId, FirstName, LastName, LanguageId)
                Else
                    Temp = GetControlLanguageTranslation(languageSelectionId, 170)
                    MessageBox.Show(Temp & " ( " & ScannedNumber & ")")
                End If

            End If
            ' Scanner characters are marked handled so they are not processed further as typed
            ' input.
            e.Handled = True
        Else
            e.Handled = False
        End If


    End Sub

    ''' <summary>
    ''' Order matters here. The params column must exist before any wf_items row is built,
    ''' LoadLanguageArray must fill the translation lists before ResetLanguage inside SetForStartup
    ''' reads them, and GetKioskParameters must set langugeSelectorTopScreen before the language
    ''' button is placed.
    ''' </summary>
    Private Sub KioskWelcome_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.FormBorderStyle = FormBorderStyle.None
        Me.ControlBox = False
        Me.Dock = DockStyle.Fill

        If Not gKioskWelcomeImage Is Nothing Then
            picWelcome.Image = gKioskWelcomeImage
        End If

        ' Adds the params column that every flow row fills with its screen's semicolon-separated
        ' arguments. Adding a column with the same name a second time throws, so this belongs in a
        ' handler that runs once per form.
        dsWorkFlow.Tables("wf_items").Columns.Add("params", Type.GetType("System.String"))

        If gEnableKioskLanguageSelect Then btnLanguagePref.Visible = True

        LoadLanguageArray()
        GetKioskParameters()

        ' This text is replaced again when SetForStartup calls ResetLanguage, which reloads it
        ' from the translation list for language 1.
        lblWelcome.Text = gKioskWelcomeMessage

        If gEnableKioskLanguageSelect Then
            If langugeSelectorTopScreen Then
                ' The language button was made visible above; here one of the two stored points
                ' places it.
                btnLanguagePref.Location = btnTopScreenPosition
            Else
                btnLanguagePref.Location = btnBottomPosition
            End If
        End If


        SetForStartup()
        bLoadComplete = True


    End Sub

    ''' <summary>
    ''' Reads the first row that kiosk_settings returns into fields and globals. It then loads the
    ''' outcome area pairs and finds the category ids of the five questionnaires by their names. The
    ''' flow builders depend on all of these values, so this must run before any check-in.
    ''' </summary>
    Private Sub GetKioskParameters()

        Dim cmd As SqlClient.SqlDataReader
        Dim s As String

        s = "select capture_mva_details, capture_medical_history, med_hist_instructions,mva_instructions,oswestry_instructions,neck_disability_instructions, rolland_instructions,pain_disability_instructions,dla_instructions, welcome_message_new, welcome_message_existing, final_message, "
        s = s & " outcome_1, outcome_1_every, outcome_2, outcome_2_every, outcome_3, outcome_3_every, mva_outcome, work_outcome, default_outcome, "
        s = s & "sign_in_only, capture_subjective, capture_doing, capture_frequency, capture_severity, capture_intensity, allow_new_complaints, signature_pad_available, "
        s = s & "hide_no_problems, final_screen_seconds, signature_message, phone_pattern_1, phone_pattern_2, phone_pattern_3, export_checkin_file, force_complaint, force_subjective, kiosk_form_signing, sign_in_only_with_outcome, welcome_message_kiosk, language_selector_top_right, "
        s = s & " fast_final_screen "
        s = s & " from kiosk_settings "

        cmd = dbHelper.ExecuteReader(gDBConnection1, CommandType.Text, s)

        cmd.Read()

        ' Settings are Y/N text columns; Trim allows for padded fixed-width values.
        If sNullToEmpty(cmd("capture_medical_history")).Trim = "Y" Then bCaptureMedicalHistory = True
        If sNullToEmpty(cmd("capture_mva_details")).Trim = "Y" Then bCaptureMVA = True

        ' The message and instruction texts read here are overwritten later by LanguageChanged,
        ' from the per-language kiosk_settings rows.
        gKioskWelcomeMessage = sNullToEmpty(cmd("welcome_message_kiosk"))
        gMedHistInstructions = sNullToEmpty(cmd("med_hist_instructions"))
        gMVAInstructions = sNullToEmpty(cmd("mva_instructions"))
        gOswestryInstructions = sNullToEmpty(cmd("oswestry_instructions"))
        gNeckDisabilityInstructions = sNullToEmpty(cmd("neck_disability_instructions"))
        gRolandInstructions = sNullToEmpty(cmd("rolland_instructions"))
        gPainDisabilityInstructions = sNullToEmpty(cmd("pain_disability_instructions"))
        gDLAInstructions = sNullToEmpty(cmd("dla_instructions"))
        WelcomeMessageNew = sNullToEmpty(cmd("welcome_message_new"))
        WelcomeMessageExisting = sNullToEmpty(cmd("welcome_message_existing"))
        FinalMessage = sNullToEmpty(cmd("final_message"))
        SignatureMessage = sNullToEmpty(cmd("signature_message"))
        ' Kiosk-wide outcome settings. SelectOutcomeExistingPatient uses them only when the
        ' selected case defines none of its own.
        gKioskOutcome1 = intNullToEmpty(cmd("outcome_1"))
        gKioskOutcome2 = intNullToEmpty(cmd("outcome_2"))
        gKioskOutcome3 = intNullToEmpty(cmd("outcome_3"))
        gKioskOutcome1Every = sNullToEmpty(cmd("outcome_1_every"))
        gKioskOutcome2Every = sNullToEmpty(cmd("outcome_2_every"))
        gKioskOutcome3Every = sNullToEmpty(cmd("outcome_3_every"))
        gKioskMVAOutcome = intNullToEmpty(cmd("mva_outcome"))
        gKioskWorkOutcome = intNullToEmpty(cmd("work_outcome"))
        gKioskDefaultOutcome = intNullToEmpty(cmd("default_outcome"))
        If sNullToEmpty(cmd("sign_in_only")).Trim = "Y" Then gSignInOnly = True
        If sNullToEmpty(cmd("sign_in_only_with_outcome")).Trim = "Y" Then gAddOutcomeToSignInOnly = True
        If sNullToEmpty(cmd("kiosk_form_signing")).Trim = "Y" Then gKioskFormSigning = True
        If sNullToEmpty(cmd("capture_subjective")).Trim = "Y" Then gCaptureSubjective = True
        If sNullToEmpty(cmd("capture_doing")).Trim = "Y" Then gCaptureDoing = True
        If sNullToEmpty(cmd("capture_frequency")).Trim = "Y" Then gCaptureFrequency = True
        If sNullToEmpty(cmd("capture_severity")).Trim = "Y" Then gCaptureSeverity = True
        If sNullToEmpty(cmd("capture_intensity")).Trim = "Y" Then gCaptureIntensity = True
        ' allow_new_complaints has three meanings. Y always offers the New Complaints screen to
        ' returning patients, D first asks them on an Ask New Complaints screen, and any other
        ' value offers neither.
        If sNullToEmpty(cmd("allow_new_complaints")).Trim = "Y" Then
            gAllowNewComplaints = True
        ElseIf sNullToEmpty(cmd("allow_new_complaints")).Trim = "D" Then
            gAskNewComplaints = True
        End If
        If sNullToEmpty(cmd("signature_pad_available")).Trim = "Y" Then gSignaturePadAvailable = True
        If sNullToEmpty(cmd("hide_no_problems")).Trim = "Y" Then gHideNoProblems = True
        gFinalScreenSeconds = intNullToEmpty(cmd("final_screen_seconds"))
        ' The setting is in seconds and the global holds milliseconds. A blank or zero value falls
        ' back to 5000, and a setting of 8 becomes 8000.
        If gFinalScreenSeconds = 0 Then gFinalScreenSeconds = 5000 Else gFinalScreenSeconds = gFinalScreenSeconds * 1000
        PhonePattern1 = sNullToEmpty(cmd("phone_pattern_1"))
        ' Each X becomes 0 before the pattern serves as an edit mask; for example, (XXX) XXX-XXXX
        ' becomes (000) 000-0000.
        If PhonePattern1 <> "" Then
            PhonePattern1 = PhonePattern1.Replace("X", "0")
        End If
        PhonePattern2 = sNullToEmpty(cmd("phone_pattern_2"))
        If PhonePattern2 <> "" Then
            PhonePattern2 = PhonePattern2.Replace("X", "0")
        End If
        PhonePattern3 = sNullToEmpty(cmd("phone_pattern_3"))
        If PhonePattern3 <> "" Then
            PhonePattern3 = PhonePattern3.Replace("X", "0")
        End If
        If sNullToEmpty(cmd("export_checkin_file")).Trim = "Y" Then
            gExportCheckinFile = True
        End If
        If sNullToEmpty(cmd("force_complaint")) = "Y" Then
            gForceComplaint = True
        End If
        If sNullToEmpty(cmd("force_subjective")) = "Y" Then
            gForceSubjective = True
        End If
        If sNullToEmpty(cmd("language_selector_top_right")) = "Y" Then
            langugeSelectorTopScreen = True
        End If
        If sNullToEmpty(cmd("fast_final_screen")) = "Y" Then
            gFastFinalScreen = True
        End If


        cmd.Close()

        ' Appends each outcome_no and its image_areas_id to two parallel lists, so index i in one
        ' list belongs with index i in the other.
        s = "select outcome_no, image_areas_id from outcome_areas"
        cmd = dbHelper.ExecuteReader(gDBConnection1, CommandType.Text, s)

        While cmd.Read
            gKioskOutcomeNo.Add(intNullToEmpty(cmd(0)))
            gKioskOutcomeImageAreasId.Add(intNullToEmpty(cmd(1)))
        End While
        cmd.Close()

        ' The LIKE filters narrow the rows. The IndexOf tests below then assign each row by
        ' case-sensitive substring, checked in order, so the first test that matches wins.
        s = "select distinct wf_category_id, name from wf_categories where name like 'oswest%' " & _
        "or name like 'daily living%' or name like 'roland%' or name like 'neck disability%' or name like 'pdq%'"

        cmd = dbHelper.ExecuteReader(gDBConnection1, CommandType.Text, s)
        While cmd.Read
            If sNullToEmpty(cmd(1)).IndexOf("Oswest") >= 0 Then
                gOswestryCategoryId = intNullToEmpty(cmd(0))
            ElseIf sNullToEmpty(cmd(1)).IndexOf("Daily Living") >= 0 Then
                gDLACategoryId = intNullToEmpty(cmd(0))
            ElseIf sNullToEmpty(cmd(1)).IndexOf("Roland") >= 0 Then
                gRolandCategoryId = intNullToEmpty(cmd(0))
            ElseIf sNullToEmpty(cmd(1)).IndexOf("Neck") >= 0 Then
                gNeckDisabilityCategoryId = intNullToEmpty(cmd(0))
            ElseIf sNullToEmpty(cmd(1)).IndexOf("PDQ") >= 0 Then
                gPainDisabilityCategoryId = intNullToEmpty(cmd(0))
            End If
        End While
        cmd.Close()

    End Sub

#End Region

#Region " Pre Patient Interface Steps "

    ''' <summary>
    ''' Returns the welcome screen to its idle state. Both boxes are emptied and turned white,
    ''' pbEnterPhone then makes the phone box current and re-enables the keypad, and the language
    ''' goes back to 1. The text boxes stay disabled, so digits arrive only through the keypad
    ''' buttons.
    ''' </summary>
    Private Sub SetForStartup()
        Dim StartPhoneButtonColor As Color

        pnlKeypad.Enabled = False
        txtPhone.Enabled = False
        txtPIN.Enabled = False
        txtPhone.Value = ""
        txtPIN.Value = ""
        txtPIN.BackColor = Color.White
        txtPhone.BackColor = Color.White

        ' The keypad is disabled above and re-enabled here through the click handler, which keeps
        ' all keypad-state changes inside pbEnterPhone_Click.
        pbEnterPhone.PerformClick()
        ResetLanguage()


    End Sub

    ''' <summary>
    ''' Shared by all ten digit buttons; each button's caption is the digit it appends.
    ''' </summary>
    Private Sub btn1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles btn2.Click, btn1.Click, btn9.Click, btn8.Click, btn7.Click, btn6.Click, btn5.Click, btn4.Click, btn3.Click, _
            btn0.Click
        Dim btn As System.Windows.Forms.Button = DirectCast(sender, System.Windows.Forms.Button)
        Populate(btn.Text)


    End Sub

    ''' <summary>
    ''' Appends one digit to the current box and refuses input once the phone holds 10 digits or the
    ''' PIN holds 4. When the tenth phone digit lands, focus moves to the PIN automatically. For
    ''' example, with 9 digits typed, one more fills the phone and the next digit goes into the PIN.
    ''' </summary>
    Private Sub Populate(ByVal Val As String)
        If bEnteringPhoneNumber Then
            If CurrentControl.Value.length = 10 Then Exit Sub
        Else
            If CurrentControl.Value.length = 4 Then Exit Sub
        End If

        CurrentControl.Value = CurrentControl.Value + Val

        If bEnteringPhoneNumber Then
            If CurrentControl.Value.length = 10 Then
                pbEnterPIN.PerformClick()
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' Removes the last character of Value. For the phone the length test uses Text, which includes
    ''' the mask's literal characters, and removal happens only above 4 characters; for the PIN, any
    ''' non-empty value can be shortened.
    ''' </summary>
    Private Sub btnClearLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearLast.Click

        If (CurrentControl.Name = "txtPhone" And CurrentControl.Text.Length > 4) Or (CurrentControl.Name = "txtPIN" And CurrentControl.Text.Length > 0) Then
            CurrentControl.Value = CurrentControl.Value.Substring(0, CurrentControl.Value.Length - 1)
        End If


    End Sub

    ''' <summary>
    ''' Clears only the box that is currently selected and leaves the other one unchanged.
    ''' </summary>
    Private Sub btnStartOver_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStartOver.Click

        CurrentControl.Value = ""

    End Sub

    ''' <summary>
    ''' Makes the phone box the keypad target, highlights it in yellow and switches Populate to the
    ''' 10-digit cap.
    ''' </summary>
    Private Sub pbEnterPhone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbEnterPhone.Click
        CurrentControl = txtPhone
        txtPhone.BackColor = Color.Yellow
        txtPIN.BackColor = Color.White
        pnlKeypad.Enabled = True
        bEnteringPhoneNumber = True
    End Sub

    ''' <summary>
    ''' Leaves the keypad enabled and switches Populate to the 4-digit PIN cap.
    ''' </summary>
    Private Sub pbEnterPIN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbEnterPIN.Click
        CurrentControl = txtPIN
        txtPIN.BackColor = Color.Yellow
        txtPhone.BackColor = Color.White
        bEnteringPhoneNumber = False
    End Sub

    ''' <summary>
    ''' Besides resetting the screen, discards the key log collected by the KeyPress handler.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        SetForStartup()
        KeysPressed.Clear()
    End Sub

    ''' <summary>
    ''' Validates the typed phone and PIN, then finds patients whose phone_1, phone_2 or
    ''' mobile_phone_1 equals the number, either as displayed or as re-formatted through each
    ''' configured pattern. It narrows the matches to one patient and passes that patient to
    ''' NewPatientSelected. A PIN of 0000 drops the PIN filter and sends the patient through the
    ''' KioskPassword dialog instead.
    ''' </summary>
    Private Sub btnCheckIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCheckIn.Click

        Dim PatientIds As New ArrayList
        Dim FirstNames As New ArrayList
        Dim LastNames As New ArrayList
        Dim PINs As New ArrayList
        Dim PreferredLanguageIds As New ArrayList
        Dim patientid As Integer
        Dim firstname As String
        Dim lastnamee As String
        Dim preferedlanguageid As Integer
        Dim cmd As SqlClient.SqlDataReader
        Dim s As String
        Dim i As Integer
        Dim frmSelect As KioskSelectPatient
        Dim Temp As String
        Dim frmPin As KioskPassword
        Dim PIN As String
        Dim ErrMessage As String

        ' Text is the displayed value including the mask's literal characters, and it must be 14
        ' characters long; a short number is rejected before any query runs.
        If txtPhone.Text.Length <> 14 Then
            Temp = GetControlLanguageTranslation(languageSelectionId, 168)
            MessageBox.Show(Temp)
            Exit Sub
        End If
        If txtPIN.Text.Length <> 4 Then
            Temp = GetControlLanguageTranslation(languageSelectionId, 169)
            MessageBox.Show(Temp)
            Exit Sub
        End If
        ' With a real PIN the query also filters on pin; the 0000 branch builds the same phone
        ' condition without that filter.
        If txtPIN.Value.ToString.Trim <> "0000" Then
            s = "select patient_id, first_name, last_name, pin, language_id from patient where (phone_1 = '" & txtPhone.Text & _
            "' or phone_2 = '" & txtPhone.Text & "' or mobile_phone_1 = '" & txtPhone.Text & "'"
            If PhonePattern1 <> "" Then
                ' The hidden formatter re-renders the same digits under each alternate mask, so
                ' numbers stored in another layout still match. Each rendering adds three more OR
                ' terms.
                txtPhoneFormatter.EditMask = PhonePattern1
                txtPhoneFormatter.Value = txtPhone.Value
                s = s & " or phone_1 = '" & txtPhoneFormatter.Text & "'"
                s = s & " or phone_2 = '" & txtPhoneFormatter.Text & "'"
                s = s & " or mobile_phone_1 = '" & txtPhoneFormatter.Text & "'"
            End If
            If PhonePattern2 <> "" Then
                txtPhoneFormatter.EditMask = PhonePattern2
                txtPhoneFormatter.Value = txtPhone.Value
                s = s & " or phone_1 = '" & txtPhoneFormatter.Text & "'"
                s = s & " or phone_2 = '" & txtPhoneFormatter.Text & "'"
                s = s & " or mobile_phone_1 = '" & txtPhoneFormatter.Text & "'"
            End If
            If PhonePattern3 <> "" Then
                txtPhoneFormatter.EditMask = PhonePattern3
                txtPhoneFormatter.Value = txtPhone.Value
                s = s & " or phone_1 = '" & txtPhoneFormatter.Text & "'"
                s = s & " or phone_2 = '" & txtPhoneFormatter.Text & "'"
                s = s & " or mobile_phone_1 = '" & txtPhoneFormatter.Text & "'"
            End If
            ' The closing parenthesis ends the OR group of phone terms, so the pin test applies to
            ' all of them.
            s = s & ") and pin = '" & txtPIN.Value.ToString & "'"
        Else
            s = "select patient_id, first_name, last_name, pin, language_id from patient where (phone_1 = '" & txtPhone.Text & _
       "' or phone_2 = '" & txtPhone.Text & "' or mobile_phone_1 = '" & txtPhone.Text & "'"
            If PhonePattern1 <> "" Then
                txtPhoneFormatter.EditMask = PhonePattern1
                txtPhoneFormatter.Value = txtPhone.Value
                s = s & " or phone_1 = '" & txtPhoneFormatter.Text & "'"
                s = s & " or phone_2 = '" & txtPhoneFormatter.Text & "'"
                s = s & " or mobile_phone_1 = '" & txtPhoneFormatter.Text & "'"
            End If
            If PhonePattern2 <> "" Then
                txtPhoneFormatter.EditMask = PhonePattern2
                txtPhoneFormatter.Value = txtPhone.Value
                s = s & " or phone_1 = '" & txtPhoneFormatter.Text & "'"
                s = s & " or phone_2 = '" & txtPhoneFormatter.Text & "'"
                s = s & " or mobile_phone_1 = '" & txtPhoneFormatter.Text & "'"
            End If
            If PhonePattern3 <> "" Then
                txtPhoneFormatter.EditMask = PhonePattern3
                txtPhoneFormatter.Value = txtPhone.Value
                s = s & " or phone_1 = '" & txtPhoneFormatter.Text & "'"
                s = s & " or phone_2 = '" & txtPhoneFormatter.Text & "'"
                s = s & " or mobile_phone_1 = '" & txtPhoneFormatter.Text & "'"
            End If
            ' Only the group is closed here, so every patient with a matching number is returned.
            s = s & ")"
        End If
        cmd = dbHelper.ExecuteReader(gDBConnection1, CommandType.Text, s)
        While cmd.Read
            PatientIds.Add(intNullToEmpty(cmd(0)))
            FirstNames.Add(sNullToEmpty(cmd(1)))
            LastNames.Add(sNullToEmpty(cmd(2)))
            PINs.Add(sNullToEmpty(cmd(3)))
            PreferredLanguageIds.Add(intNullToEmpty(cmd(4)))
        End While

        cmd.Close()

        ' One match is used directly and several go to KioskSelectPatient. With no match,
        ' patientid stays at 0 and the code ends at the not-found message.
        If PatientIds.Count = 1 Then
            patientid = PatientIds.Item(0)
            firstname = FirstNames.Item(0)
            lastnamee = LastNames.Item(0)
            PIN = PINs.Item(0)
            preferedlanguageid = PreferredLanguageIds.Item(0)
        ElseIf PatientIds.Count > 1 Then
            ' The selection dialog reports its choice through gTempInteger1. It is cleared first,
            ' so closing the dialog without a choice yields 0 and leads to the not-found message.
            gTempInteger1 = 0
            frmSelect = New KioskSelectPatient(PatientIds, FirstNames, LastNames, languageSelectionId)
            frmSelect.ShowDialog()
            patientid = gTempInteger1
            For i = 0 To PatientIds.Count - 1
                If PatientIds.Item(i) = patientid Then
                    firstname = FirstNames.Item(i)
                    lastnamee = LastNames.Item(i)
                    PIN = PINs.Item(i)
                    preferedlanguageid = PreferredLanguageIds.Item(i)
                    ' Setting i to Count makes Next leave the loop after the first matching id.
                    i = PatientIds.Count
                End If
            Next
        End If
        If patientid > 0 Then
            ' Rejects a PIN that differs from the stored one after trimming. A typed 0000 is
            ' exempt and goes to the password dialog instead.
            If txtPIN.Value.ToString.Trim <> PIN.Trim And txtPIN.Value.ToString.Trim <> "0000" Then
                Temp = GetControlLanguageTranslation(languageSelectionId, 166)
                MessageBox.Show(Temp)
                Exit Sub
            End If
            If txtPIN.Value.ToString.Trim = "0000" Then
                frmPin = New KioskPassword(patientid, firstname, lastnamee, languageSelectionId)
                ' Cancelling the password dialog abandons the check-in and returns to phone entry.
                If frmPin.ShowDialog = Windows.Forms.DialogResult.Cancel Then
                    SetForStartup()
                    Exit Sub
                End If
            End If
            NewPatientSelected(patientid, firstname, lastnamee, preferedlanguageid)
        Else
            ErrMessage = GetControlLanguageTranslation(languageSelectionId, 167)
            MessageBox.Show(ErrMessage)
        End If

    End Sub

#End Region

#Region " Patient Interface Steps "

    ''' <summary>
    ''' Starts a check-in. It sets gProcessingCheckIn, empties the three workflow tables, publishes
    ''' the patient to globals and asks BuildPatientFlow for the screens. Result 1 shows the
    ''' translated no-case message in a LargeMessage dialog. Results 1 and 2 both reset the screen
    ''' and clear gProcessingCheckIn; any other result resets the screen and opens KioskFlow with
    ''' gProcessingCheckIn still set.
    ''' </summary>
    Private Sub NewPatientSelected(ByVal PatientId As Integer, ByVal FirstName As String, ByVal LastName As String, ByVal PreferredLanguageId As Integer)

        gProcessingCheckIn = True
        ' The tables must be empty before BuildPatientFlow runs, because it reuses fixed ids such
        ' as wf_id 1 and category 1 for every patient.
        ClearWorxFlow()

        gnCurrentPatientId = PatientId
        gCurrentPatientFirstName = FirstName
        gCurrentPatientLastName = LastName
        ' Language id 1 is used unless the kiosk language button is enabled, in which case the
        ' welcome screen's choice carries into the flow.
        gnCurrentPatientLanguageId = 1

        If gEnableKioskLanguageSelect Then gnCurrentPatientLanguageId = languageSelectionId

        Dim iFlowResult As Integer
        iFlowResult = BuildPatientFlow(PatientId, FirstName, LastName)
        If iFlowResult = 1 Then
            Dim message As String
            Dim ErrorMessage As LargeMessage
            message = GetControlLanguageTranslation(languageSelectionId, 165)
            ErrorMessage = New LargeMessage
            ErrorMessage.MyMessage = message
            ErrorMessage.ShowDialog()
            SetForStartup()
            gProcessingCheckIn = False
            Return
        ElseIf iFlowResult = 2 Then
            SetForStartup()
            gProcessingCheckIn = False
            Return
        End If
        ' Resetting before KioskFlow is shown leaves the welcome screen clean for the next
        ' patient.
        SetForStartup()
        ' The first argument equals the wf_id given to the main workflow row in BuildPatientFlow.
        Dim frmPatient As New Melralin.Solutions.WorxFlow.KioskFlow(1, FirstName, LastName)
        frmPatient.MdiParent = gMdiWindowHandle
        frmPatient.UpdateOutcomes()
        frmPatient.Show()


    End Sub

    ''' <summary>
    ''' Records the check-in, then shows a centred status message with the translated greeting and
    ''' the first name for about four seconds. DoEvents lets the message paint before the Sleep
    ''' calls block the UI thread, and the message form is closed at the end of the With block.
    ''' </summary>
    Private Sub SignInOnly(ByVal PatientId As Integer, ByVal CaseId As Integer, ByVal FirstName As String, ByVal LastName As String)

        Dim message As String
        Dim i As Integer

        CheckInPatient(PatientId, CaseId)

        With New Melralin.Solutions.Globals.StatusMessage
            message = GetControlLanguageTranslation(languageSelectionId, 164)
            .StartPosition = FormStartPosition.CenterScreen
            .SetMessage(message & " " & FirstName)
            .Show()
            .Invalidate()
            System.Windows.Forms.Application.DoEvents()
            For i = 1 To 4
                System.Threading.Thread.Sleep(1000)
            Next
            .Close()
        End With

    End Sub

    ''' <summary>
    ''' The if-not-exists guard means a repeated check-in inserts nothing while a CheckedIn row
    ''' already exists for the patient. The export still runs whenever it is enabled, whether or not
    ''' a row was inserted.
    ''' </summary>
    Private Sub CheckInPatient(ByVal PatientId As Integer, ByVal CaseId As Integer)

        Dim s As String

        s = "if not exists (select * from checked_in where patient_id = " & PatientId.ToString & " and status = 'CheckedIn') "
        s = s & " insert into checked_in (patient_id, room_location, status, create_dt, create_employee_id) values (" & PatientId.ToString & ", null, 'CheckedIn', getdate(), " & gnEmployeeId.ToString & ")"
        dbHelper.ExecuteNonQuery(gDBConnection1, CommandType.Text, s)

        If gExportCheckinFile Then
            ExportCheckinToExternalSystems(PatientId, CaseId)
        End If


    End Sub

    ''' <summary>
    ''' Clears rows only; the tables themselves and the params column added on Load stay in place.
    ''' </summary>
    Private Sub ClearWorxFlow()
        dsWorkFlow.Tables("workflows").Rows.Clear()
        dsWorkFlow.Tables("wf_categories").Rows.Clear()
        dsWorkFlow.Tables("wf_items").Rows.Clear()
    End Sub

    ''' <summary>
    ''' Fills dsWorkFlow with one patient's screens and returns 0, or 1 when no usable active case
    ''' exists. It picks the case (the only active one, or the one marked kiosk_case when several
    ''' are active) and reads its latest visit and outcome settings. It then appends rows in order:
    ''' welcome, existing complaints, new-complaint screens, MVA and medical history when there are
    ''' no prior complaints, outcome questionnaires, forms to sign, signature, finish, and a second
    ''' workflow of detail screens. wfitemid starts at 1000 and is passed ByRef to the helpers so
    ''' item ids keep rising.
    ''' </summary>
    Private Function BuildPatientFlow(ByVal PatientId As Integer, ByVal FirstName As String, ByVal LastName As String) As Integer

        Dim CaseId As Integer = -1
        Dim bCaseSelectedHasData As Boolean = False
        Dim LastVisitId As Integer
        Dim NoCases As Integer
        Dim cmd As SqlClient.SqlDataReader
        Dim s As String
        Dim wfitemid As Integer = 1000
        Dim dr As DataRow
        Dim SignInOnly As String = ""
        Dim KioskOutcome As Integer
        Dim KioskCase As Integer

        ' Reset the outcomes
        gnCurrentVisitId = -1
        gnCurrentCaseId = -1
        gOutcomesEnabledSoFar = 0

        ' Active means a null status or exactly 'Active'.
        s = " select count(*) from cases where patient_id = " & PatientId.ToString & " and (status is null or status = 'Active')"
        cmd = dbHelper.ExecuteReader(gDBConnection1, CommandType.Text, s)
        If cmd.Read Then NoCases = intNullToEmpty(cmd(0))
        cmd.Close()

        If NoCases = 0 Then
            Return 1

        ElseIf NoCases > 1 Then
            ' With several active cases, one must be marked kiosk_case; if none is marked, the
            ' flow is abandoned with result 1. With exactly one active case, KioskCase stays 0 and
            ' no case filter is added below.
            s = " select case_id from cases where patient_id = " & PatientId.ToString & " and kiosk_case = 'Y' and (status is null or status = 'Active')"
            cmd = dbHelper.ExecuteReader(gDBConnection1, CommandType.Text, s)
            If cmd.Read Then KioskCase = intNullToEmpty(cmd(0))
            cmd.Close()

            If KioskCase = 0 Then Return 1
        End If


        ' Clears the outcome queue and the per-case settings, so values from the previous patient
        ' cannot carry over when the case query returns no row.
        gKioskOutcomeToRun.Clear()
        Outcome1 = 0
        Outcome1Every = ""
        Outcome1After = ""

        Outcome2 = 0
        Outcome2Every = ""
        Outcome2After = ""

        Outcome3 = 0
        Outcome3Every = ""
        Outcome3After = ""

        StartVisitCountAt = 0

        ' Every flow gets the same main workflow (wf_id 1) and category 1, which the welcome,
        ' complaint and new-complaint screens use.
        dr = dsWorkFlow.Tables("workflows").NewRow
        dr("wf_id") = 1
        dr("name") = "Flow"
        dsWorkFlow.Tables("workflows").Rows.Add(dr)

        dr = dsWorkFlow.Tables("wf_categories").NewRow
        dr("wf_category_id") = 1
        dr("wf_id") = 1
        dr("name") = "Patient Flow"
        dsWorkFlow.Tables("wf_categories").Rows.Add(dr)

        ' set rowcount 1 limits the result to the newest visit. The *= outer joins keep a case row
        ' even when the case has no visits, giving a null visit_id, and rowcount is restored to 0
        ' in the same batch.
        s = " set rowcount 1 "
        s = s & "select visit_id, a.case_id,outcome_1, outcome_1_every, outcome_1_after, outcome_2, outcome_2_every, outcome_2_after, outcome_3, outcome_3_every, outcome_3_after, start_visit_count_at, sign_in_only, force_outcome_1, force_outcome_2, force_outcome_3 from cases a, visits b where a.patient_id = " & PatientId.ToString & " and a.patient_id *= b.patient_id and a.case_id *= b.case_id and (a.status is null or a.status = 'Active')"
        If KioskCase > 0 Then s = s & " and a.case_id = " & KioskCase.ToString
        s = s & " order by visit_date desc, visit_id"
        s = s & " set rowcount 0 "
        cmd = dbHelper.ExecuteReader(gDBConnection1, CommandType.Text, s)
        If cmd.Read Then
            LastVisitId = intNullToEmpty(cmd(0))
            CaseId = intNullToEmpty(cmd(1))
            Outcome1 = intNullToEmpty(cmd("outcome_1"))
            Outcome2 = intNullToEmpty(cmd("outcome_2"))
            Outcome3 = intNullToEmpty(cmd("outcome_3"))
            Outcome1Every = sNullToEmpty(cmd("outcome_1_every"))
            Outcome2Every = sNullToEmpty(cmd("outcome_2_every"))
            Outcome3Every = sNullToEmpty(cmd("outcome_3_every"))
            StartVisitCountAt = intNullToEmpty(cmd("start_visit_count_at"))
            SignInOnly = sNullToEmpty(cmd("sign_in_only"))
            ForceOutcome1 = sNullToEmpty(cmd("force_outcome_1"))
            ForceOutcome2 = sNullToEmpty(cmd("force_outcome_2"))
            ForceOutcome3 = sNullToEmpty(cmd("force_outcome_3"))
            ' Stored one lower so that the visit number in the outcome selectors starts from the
            ' configured value. For example, a setting of 5 with no recorded visits makes today
            ' visit 0 + 4 + 1 = 5.
            If StartVisitCountAt > 0 Then StartVisitCountAt = StartVisitCountAt - 1
            ' Ordinals 4, 7 and 10 are the three after columns in the select list. A null leaves
            ' the After string empty, so that rule is skipped.
            If Not cmd.IsDBNull(4) Then Outcome1After = dtNullToEmpty(cmd("outcome_1_after")).ToShortDateString
            If Not cmd.IsDBNull(7) Then Outcome2After = dtNullToEmpty(cmd("outcome_2_after")).ToShortDateString
            If Not cmd.IsDBNull(10) Then Outcome3After = dtNullToEmpty(cmd("outcome_3_after")).ToShortDateString
        End If
        cmd.Close()

        ' Sign-in only, whether set on the case or kiosk-wide, builds a short flow: an optional
        ' signature, optional outcomes, then finish. gnCurrentCaseId is set first because
        ' SelectOutcomeSignInOnly reads it to count visits.
        If SignInOnly = "Y" Or gSignInOnly Then
            gnCurrentCaseId = CaseId
            dr = dsWorkFlow.Tables("wf_categories").NewRow
            dr("wf_category_id") = 9000
            dr("wf_id") = 1
            dr("name") = "Signature"
            dsWorkFlow.Tables("wf_categories").Rows.Add(dr)

            ' Categories 9000 and 10000 are fixed ids. The signature item is added only when a
            ' signature pad is configured, but its category row is always added.
            If gSignaturePadAvailable Then
                dr = dsWorkFlow.Tables("wf_items").NewRow
                dr("wf_category_id") = 9000
                dr("wf_item_id") = wfitemid + 1
                dr("screen_id") = 1005
                dr("name") = "Signature"
                dr("assembly") = "Kiosk.dll"
                dr("namespace") = "melralin.solutions.chirowrite.kiosk.Signature"
                dr("params") = SignatureMessage
                dsWorkFlow.Tables("wf_items").Rows.Add(dr)
            End If

            'check if setting to add an outcome for sign in only is checked.
            If gAddOutcomeToSignInOnly Then
                ' When sign-in with outcome is enabled, the outcome categories are added between
                ' the signature and finish categories.
                SelectOutcomeSignInOnly(wfitemid, PatientId, CaseId)
            End If

            dr = dsWorkFlow.Tables("wf_categories").NewRow
            dr("wf_category_id") = 10000
            dr("wf_id") = 1
            dr("name") = "Finish Flow"
            dsWorkFlow.Tables("wf_categories").Rows.Add(dr)

            dr = dsWorkFlow.Tables("wf_items").NewRow
            dr("wf_category_id") = 10000
            dr("wf_item_id") = wfitemid + 1
            dr("screen_id") = 1003
            dr("name") = "Finish"
            dr("assembly") = "Kiosk.dll"
            dr("namespace") = "melralin.solutions.chirowrite.kiosk.FinishPatient"
            dr("params") = FinalMessage
            dsWorkFlow.Tables("wf_items").Rows.Add(dr)

            ' The kiosk visit is opened after the rows are built. InsertKioskVisit reuses today's
            ' visit for this patient and case if one already exists.
            StartKioskVisit()
            Return 0
        End If

        ' Lists the complaints of the newest visit read above, in sequence order and joined to
        ' their image areas.
        If CaseId > 0 Then

            s = "select a.image_areas_id, complaint_id, location, b.description, "
            s = s & " a.sequence_no, b.coordinates, b.shape, pain_type, a.body_side"
            s = s & " from patient_complaints a, image_areas b where a.patient_id = " & PatientId.ToString
            s = s & " and case_id = " & CaseId.ToString
            s = s & " and visit_id = " & LastVisitId.ToString
            s = s & " and a.image_areas_id = b.image_areas_id "
            s = s & " order by a.sequence_no"
            cmd = dbHelper.ExecuteReader(gDBConnection1, CommandType.Text, s)
            While cmd.Read
                ' the introduce subjective section is here because we dont want to intro unless we have subjectives
                If Not bCaseSelectedHasData Then
                    ' Runs once, on the first complaint: it adds the returning-patient welcome and
                    ' opens the kiosk visit. The visit must exist before
                    ' InsertComplaintToKioskTable keys new rows by gnCurrentVisitId.
                    gnCurrentCaseId = CaseId
                    gnKioskLastVisitId = LastVisitId
                    dr = dsWorkFlow.Tables("wf_items").NewRow
                    dr("wf_category_id") = 1
                    dr("wf_item_id") = wfitemid
                    dr("screen_id") = 1000
                    dr("name") = "Welcome"
                    dr("assembly") = "Kiosk.dll"
                    dr("namespace") = "melralin.solutions.chirowrite.kiosk.StartPatient"
                    ' Existing-patient welcome params are the word Existing, a semicolon, then the
                    ' message.
                    dr("params") = "Existing;" & WelcomeMessageExisting
                    dsWorkFlow.Tables("wf_items").Rows.Add(dr)
                    StartKioskVisit()
                End If

                If gCaptureSubjective Then
                    ' Copies the complaint into the kiosk tables for today's visit, or finds the
                    ' copy made earlier today, and gets back the kiosk complaint id used in the
                    ' screen's params.
                    KioskOutcome = InsertComplaintToKioskTable(intNullToEmpty(cmd("image_areas_id")), sNullToEmpty(cmd("location")), intNullToEmpty(cmd("sequence_no")), sNullToEmpty(cmd("pain_type")), sNullToEmpty(cmd("body_side")))
                    wfitemid = wfitemid + 1
                    dr = dsWorkFlow.Tables("wf_items").NewRow
                    dr("wf_category_id") = 1
                    dr("wf_item_id") = wfitemid
                    dr("screen_id") = 1001
                    dr("name") = "Complaint"
                    dr("assembly") = "Kiosk.dll"
                    dr("namespace") = "melralin.solutions.chirowrite.kiosk.ExistingComplaint"
                    ' Params are positional and semicolon-separated: image area id, kiosk
                    ' complaint id, location, area description, pain type, body side, coordinates,
                    ' shape.
                    dr("params") = intNullToEmpty(cmd(0)).ToString & ";" _
                    & KioskOutcome.ToString & ";" _
                    & sNullToEmpty(cmd(2)) & ";" _
                    & sNullToEmpty(cmd(3)) & ";" _
                    & sNullToEmpty(cmd("pain_type")) & ";" _
                    & sNullToEmpty(cmd("body_side")) & ";" _
                    & sNullToEmpty(cmd("coordinates")) & ";" _
                    & sNullToEmpty(cmd("shape"))

                    dsWorkFlow.Tables("wf_items").Rows.Add(dr)
                End If
                ' Set even when subjective capture is off, so a returning patient with complaints
                ' is still treated as existing by the steps below.
                bCaseSelectedHasData = True


            End While

            cmd.Close()

        End If

        ' Either the newest visit had no complaints or no case row was found. The patient then
        ' gets the new-patient welcome, whose params carry the MVA flag as True or False and the
        ' MVA instructions.
        If Not bCaseSelectedHasData Then
            gnCurrentCaseId = CaseId

            ' this should flow to a new complaints section
            ' case is brand new so start off the visit and complaints
            StartKioskVisit()

            dr = dsWorkFlow.Tables("wf_items").NewRow
            dr("wf_category_id") = 1
            dr("wf_item_id") = wfitemid
            dr("screen_id") = 1000
            dr("name") = "Welcome"
            dr("assembly") = "Kiosk.dll"
            dr("namespace") = "melralin.solutions.chirowrite.kiosk.StartPatient"
            dr("params") = "New;" & WelcomeMessageNew & ";" & bCaptureMVA.ToString & ";" & gMVAInstructions
            dsWorkFlow.Tables("wf_items").Rows.Add(dr)

        End If

        If gnCurrentCaseId = -1 Then gnCurrentCaseId = CaseId

        ' New Complaints is always shown to patients without prior complaints, and to returning
        ' patients only when allow_new_complaints is Y. Its params start with New or Existing,
        ' followed by the patient's names.
        If (Not bCaseSelectedHasData) Or (bCaseSelectedHasData And gAllowNewComplaints) Then
            wfitemid = wfitemid + 1
            dr = dsWorkFlow.Tables("wf_items").NewRow
            dr("wf_category_id") = 1
            dr("wf_item_id") = wfitemid
            dr("screen_id") = 1002
            dr("name") = "New Complaints"
            dr("assembly") = "Kiosk.dll"
            dr("namespace") = "melralin.solutions.chirowrite.kiosk.NewComplaints"
            If bCaseSelectedHasData Then
                dr("params") = "Existing" & ";" & FirstName & ";" & LastName
            Else
                dr("params") = "New" & ";" & FirstName & ";" & LastName
            End If
            dsWorkFlow.Tables("wf_items").Rows.Add(dr)
        End If

        ' With allow_new_complaints set to D, a returning patient is first asked about new
        ' complaints on a separate screen.
        If bCaseSelectedHasData And gAskNewComplaints Then
            wfitemid = wfitemid + 1
            dr = dsWorkFlow.Tables("wf_items").NewRow
            dr("wf_category_id") = 1
            dr("wf_item_id") = wfitemid
            dr("screen_id") = 1002
            dr("name") = "Ask New Complaints"
            dr("assembly") = "Kiosk.dll"
            dr("namespace") = "melralin.solutions.chirowrite.kiosk.AskComplaints"
            If bCaseSelectedHasData Then
                dr("params") = "Existing" & ";" & FirstName & ";" & LastName
            Else
                dr("params") = "New" & ";" & FirstName & ";" & LastName
            End If
            dsWorkFlow.Tables("wf_items").Rows.Add(dr)
        End If

        'if a new pateitn and flag set to capture MVA then add flow
        If bCaptureMVA And Not bCaseSelectedHasData Then
            ' MVA and medical history are offered only to patients without prior complaints, under
            ' the fixed category ids -501 and 500.
            AddMVA(-501, wfitemid)
        End If

        If bCaptureMedicalHistory And Not bCaseSelectedHasData Then AddMedicalHistory(500, wfitemid)

        ' Adds outcome questionnaires: for returning patients those picked by the visit-number
        ' rules, for new patients all five.
        CheckForAdditionalFlowItems(wfitemid, bCaseSelectedHasData)

        ' Forms to sign are added only when form signing is enabled and a signature pad is
        ' available.
        If gKioskFormSigning Then
            If gSignaturePadAvailable Then
                Dim CategoryId As Integer = 9000
                Dim strNetworkScanPath As String
                Dim aFiles As String()
                Dim FileToCheck As String

                ' If system_settings holds several rows, the last row read supplies the scan path.
                s = "select scan_path from system_settings "
                cmd = dbHelper.ExecuteReader(gDBConnection1, CommandType.Text, s)
                While cmd.Read
                    strNetworkScanPath = sNullToEmpty(cmd("scan_path"))
                End While
                cmd.Close()

                ' first we display all the forms we can assume dont need to be dispalyed again
                s = "select fd.file_path, fd.duration, fd.display_on_summary, fd.form_id, fd.description from form_groups_details fd, cases c where fd.form_group_id=c.form_group_id and c.case_id=" & CaseId.ToString & " order by fd.sequence_no"
                cmd = dbHelper.ExecuteReader(gDBConnection1, CommandType.Text, s)
                While cmd.Read
                    ' A One Time form is skipped when the patient's scan folder already holds a
                    ' file named after it plus an underscore. For example, forms\Consent.pdf gives
                    ' Consent.pdf, and dropping the last four characters gives the pattern
                    ' Consent_*.
                    If sNullToEmpty(cmd("duration")) = "One Time" Then
                        ' Im only checking for the file on days already elapsed so at least youre gettign 1 new form today possibly, not 2 files on the same day which would drive the KIOSK user crazy
                        FileToCheck = sNullToEmpty(cmd("file_path")).Remove(0, sNullToEmpty(cmd("file_path")).LastIndexOf("\") + 1)

                        ' If the patient has no scan folder, One Time forms are always shown.
                        If System.IO.Directory.Exists(strNetworkScanPath & "\" & PatientId.ToString & "\") Then

                            aFiles = System.IO.Directory.GetFiles(strNetworkScanPath & "\" & PatientId.ToString & "\", FileToCheck.Substring(0, FileToCheck.Length - 4) & "_*")
                            FileToCheck = ""
                            If aFiles.Length > 0 Then
                                ' there are finished files in the directory with this as the beginning of the word.
                                ' I am assuming they went through this and have signed it thats why  there is a file in the final
                                ' directory and not this one. I am assuming if there is a file already it was not deleted and is gone
                                aFiles = Nothing
                                ' Continue While moves on to the next form without adding a
                                ' category for this one.
                                Continue While
                            End If
                        End If
                    End If
                    ' Category ids step by 100 from 9000, so the first form gets 9100 and the next
                    ' gets 9200.
                    CategoryId = CategoryId + 100
                    dr = dsWorkFlow.Tables("wf_categories").NewRow
                    dr("wf_category_id") = CategoryId
                    dr("wf_id") = 1
                    dr("name") = "SignatureForm"
                    dsWorkFlow.Tables("wf_categories").Rows.Add(dr)
                    dr = dsWorkFlow.Tables("wf_items").NewRow
                    dr("wf_category_id") = CategoryId
                    dr("wf_item_id") = wfitemid + 1
                    dr("screen_id") = 1005
                    dr("name") = "SignatureForm"
                    dr("assembly") = "Kiosk.dll"
                    dr("namespace") = "melralin.solutions.chirowrite.kiosk.SignatureForms"
                    ' Params, separated by semicolons: patient id, a fixed prompt, form file path,
                    ' form id, description, display_on_summary value, case id.
                    dr("params") = PatientId.ToString & ";" & "Please Sign Form" & ";" & sNullToEmpty(cmd("file_path")) & ";" & intNullToEmpty(cmd("form_id")).ToString & ";" & sNullToEmpty(cmd("description")) & ";" & sNullToEmpty(cmd("display_on_summary")) & ";" & CaseId.ToString
                    dsWorkFlow.Tables("wf_items").Rows.Add(dr)
                End While
                cmd.Close()
            End If
        End If

        ' The general signature screen and the finish screen close every full flow.
        If gSignaturePadAvailable Then
            dr = dsWorkFlow.Tables("wf_categories").NewRow
            dr("wf_category_id") = 9000
            dr("wf_id") = 1
            dr("name") = "Signature"
            dsWorkFlow.Tables("wf_categories").Rows.Add(dr)

            dr = dsWorkFlow.Tables("wf_items").NewRow
            dr("wf_category_id") = 9000
            dr("wf_item_id") = wfitemid + 1
            dr("screen_id") = 1005
            dr("name") = "Signature"
            dr("assembly") = "Kiosk.dll"
            dr("namespace") = "melralin.solutions.chirowrite.kiosk.Signature"
            dr("params") = SignatureMessage
            dsWorkFlow.Tables("wf_items").Rows.Add(dr)
        End If

        dr = dsWorkFlow.Tables("wf_categories").NewRow
        dr("wf_category_id") = 10000
        dr("wf_id") = 1
        dr("name") = "Finish Flow"
        dsWorkFlow.Tables("wf_categories").Rows.Add(dr)

        dr = dsWorkFlow.Tables("wf_items").NewRow
        dr("wf_category_id") = 10000
        dr("wf_item_id") = wfitemid + 1
        dr("screen_id") = 1003
        dr("name") = "Finish"
        dr("assembly") = "Kiosk.dll"
        dr("namespace") = "melralin.solutions.chirowrite.kiosk.FinishPatient"
        dr("params") = FinalMessage
        dsWorkFlow.Tables("wf_items").Rows.Add(dr)

        ' instead of doing awkward back navigationw hen an item needs to kick back to a previous screen lets
        ' just allow the form to always have a back button and lets put in a few subflows off items that need 
        ' to look back up the chain.

        'Subflow for Complaint details
        AddSubFlows(wfitemid)

        Return 0


    End Function

    ''' <summary>
    ''' Returning patients get only the outcomes that their case or kiosk rules pick for this visit
    ''' number. New patients get all five questionnaires, and the kiosk's default outcome is queued
    ''' as a negative id, matching the negated category ids that AddOutcomeWorxflow writes.
    ''' </summary>
    Private Sub CheckForAdditionalFlowItems(ByRef wfitemid As Integer, ByVal bPriorComplaints As Boolean)

        If bPriorComplaints Then
            SelectOutcomeExistingPatient(wfitemid)
        Else
            LoadAllOutcomes(wfitemid)
            If gKioskDefaultOutcome > 0 Then
                gKioskOutcomeToRun.Add((gKioskDefaultOutcome * -1))
            End If
        End If


    End Sub

    ''' <summary>
    ''' Counts this case's recorded visits for the patient and adds the stored start offset plus one
    ''' to get today's visit number. Case rules win when any case outcome is set: Force Y always
    ''' adds the outcome, otherwise Every adds it when the visit number is a multiple, and After
    ''' adds it when today is later than the date and neither earlier rule added it. Only when all
    ''' three case outcomes are 0 are the kiosk-wide outcomes tried, and those use the Every rule
    ''' alone.
    ''' </summary>
    Private Sub SelectOutcomeExistingPatient(ByRef wfitemid As Integer)

        Dim cmd As SqlClient.SqlDataReader
        Dim sql As String
        Dim iEveryX As Integer
        Dim dEveryX As Double
        Dim bOutcome1Used As Boolean
        Dim bOutcome2Used As Boolean
        Dim bOutcome3Used As Boolean


        ' Reads gnCurrentPatientId and gnCurrentCaseId, which BuildPatientFlow has already set.
        sql = "select count(*), max(visit_date) from visits where patient_id = " & gnCurrentPatientId.ToString & " and case_id = " & gnCurrentCaseId.ToString
        cmd = dbHelper.ExecuteReader(gDBConnection1, CommandType.Text, sql)
        cmd.Read()
        Dim NoVisits As Integer = intNullToEmpty(cmd(0))
        Dim LastVisitDate As DateTime = dtNullToEmpty(cmd(1))
        cmd.Close()

        ' Example: 6 recorded visits and a stored offset of 0 give visit 7. With Every set to 7, 7
        ' Mod 7 is 0 and the outcome is added; visit 8 leaves a remainder of 1 and skips it.
        NoVisits = NoVisits + StartVisitCountAt
        NoVisits = NoVisits + 1

        ' so on this we assume that outcome 1 2 and 3 are factored into the same logic
        If Outcome1 > 0 Or Outcome2 > 0 Or Outcome3 > 0 Then
            ' if we have outcomes here we should assume that these policies step on top of the general kiosk
            ' lets never assume what we pull from the database on the setup on the outcomes can only be used as 
            ' this screen will always sort of a fallback if no patient ouctome based policies are applied.
            If Outcome1 > 0 Then
                ' lets see if there are any "every" or "after" specifications..
                If ForceOutcome1.Trim = "Y" Then
                    AddOutcomeWorxflow(Outcome1, wfitemid)
                    ' Each added outcome is also queued as a negative id, the same form that
                    ' AddOutcomeWorxflow gives its category rows.
                    gKioskOutcomeToRun.Add((Outcome1 * -1))
                    bOutcome1Used = True
                ElseIf Outcome1Every <> "" And IsNumeric(Outcome1Every) Then
                    ' if there is an every lets see if it matches the visit number 
                    iEveryX = CType(Outcome1Every, Integer)
                    ' An Every value of 0 or less is ignored, which also keeps Mod away from a
                    ' zero divisor.
                    If NoVisits > 0 And iEveryX > 0 Then
                        dEveryX = NoVisits Mod iEveryX
                        If dEveryX = 0 Then
                            ' they have an every X visits and this meets the current count
                            AddOutcomeWorxflow(Outcome1, wfitemid)
                            gKioskOutcomeToRun.Add((Outcome1 * -1))
                            bOutcome1Used = True
                        End If
                    End If
                End If
                If Outcome1After <> "" Then
                    ' After condition is just after so add it all the time if we have not added the run already
                    ' so if after a specific date is turned on add it in.
                    If Today > CDate(Outcome1After) Then
                        ' after should only be applied if every did not force outcome to be used.
                        If Not bOutcome1Used Then
                            AddOutcomeWorxflow(Outcome1, wfitemid)
                            gKioskOutcomeToRun.Add((Outcome1 * -1))
                        End If
                    End If
                End If

            End If
            If Outcome2 > 0 Then
                If ForceOutcome2.Trim = "Y" Then
                    AddOutcomeWorxflow(Outcome2, wfitemid)
                    gKioskOutcomeToRun.Add((Outcome2 * -1))
                    bOutcome2Used = True
                ElseIf Outcome2Every <> "" And IsNumeric(Outcome2Every) Then
                    iEveryX = CType(Outcome2Every, Integer)
                    If NoVisits > 0 And iEveryX > 0 Then
                        dEveryX = NoVisits Mod iEveryX
                        If dEveryX = 0 Then
                            AddOutcomeWorxflow(Outcome2, wfitemid)
                            gKioskOutcomeToRun.Add((Outcome2 * -1))
                            bOutcome2Used = True
                        End If
                    End If
                End If
                If Outcome2After <> "" Then
                    If Today > CDate(Outcome2After) Then
                        If Not bOutcome2Used Then
                            AddOutcomeWorxflow(Outcome2, wfitemid)
                            gKioskOutcomeToRun.Add((Outcome2 * -1))
                        End If
                    End If
                End If
            End If
            If Outcome3 > 0 Then
                If ForceOutcome3.Trim = "Y" Then
                    AddOutcomeWorxflow(Outcome3, wfitemid)
                    gKioskOutcomeToRun.Add((Outcome3 * -1))
                    bOutcome3Used = True
                ElseIf Outcome3Every <> "" And IsNumeric(Outcome3Every) Then
                    iEveryX = CType(Outcome3Every, Integer)
                    If NoVisits > 0 And iEveryX > 0 Then
                        dEveryX = NoVisits Mod iEveryX
                        If dEveryX = 0 Then
                            AddOutcomeWorxflow(Outcome3, wfitemid)
                            gKioskOutcomeToRun.Add((Outcome3 * -1))
                            bOutcome3Used = True
                        End If
                    End If
                End If
                If Outcome3After <> "" Then
                    If Today > CDate(Outcome3After) Then
                        If Not bOutcome3Used Then
                            AddOutcomeWorxflow(Outcome3, wfitemid)
                            gKioskOutcomeToRun.Add((Outcome3 * -1))
                        End If
                    End If
                End If
            End If
        ElseIf Outcome1 = 0 And Outcome2 = 0 And Outcome3 = 0 Then
            ' Lets make sure the kiosk level is set to use these outcomes
            ' from the kiosk_settings get the outcomes at this point
            ' if we have no patient specific outcome setup 

            If gKioskOutcome1 > 0 Or gKioskOutcome2 > 0 Or gKioskOutcome3 > 0 Then

                ' Kiosk-wide outcomes have no force or after settings here; each is added only on
                ' visits that are multiples of its Every value.
                If gKioskOutcome1 > 0 Then
                    If gKioskOutcome1Every <> "" And IsNumeric(gKioskOutcome1Every) Then
                        iEveryX = CType(gKioskOutcome1Every, Integer)
                        If NoVisits > 0 And iEveryX > 0 Then
                            dEveryX = NoVisits Mod iEveryX
                            If dEveryX = 0 Then
                                AddOutcomeWorxflow(gKioskOutcome1, wfitemid)
                                gKioskOutcomeToRun.Add((gKioskOutcome1 * -1))
                            End If
                        End If
                    End If
                End If
                If gKioskOutcome2 > 0 Then
                    If gKioskOutcome2Every <> "" And IsNumeric(gKioskOutcome2Every) Then
                        iEveryX = CType(gKioskOutcome2Every, Integer)
                        If NoVisits > 0 And iEveryX > 0 Then
                            dEveryX = NoVisits Mod iEveryX
                            If dEveryX = 0 Then
                                AddOutcomeWorxflow(gKioskOutcome2, wfitemid)
                                gKioskOutcomeToRun.Add((gKioskOutcome2 * -1))
                            End If
                        End If
                    End If
                End If
                If gKioskOutcome3 > 0 Then
                    If gKioskOutcome3Every <> "" And IsNumeric(gKioskOutcome3Every) Then
                        iEveryX = CType(gKioskOutcome3Every, Integer)
                        If NoVisits > 0 And iEveryX > 0 Then
                            dEveryX = NoVisits Mod iEveryX
                            If dEveryX = 0 Then
                                AddOutcomeWorxflow(gKioskOutcome3, wfitemid)
                                gKioskOutcomeToRun.Add((gKioskOutcome3 * -1))
                            End If
                        End If
                    End If
                End If


            End If
        Else
            Exit Sub
        End If


    End Sub

    ''' <summary>
    ''' Applies the same case-level rules as SelectOutcomeExistingPatient, with two differences.
    ''' Visit number 1 counts as forcing every set outcome, and nothing is taken from the kiosk-wide
    ''' outcomes when the case has none. It counts visits using gnCurrentCaseId, which
    ''' BuildPatientFlow sets just before calling.
    ''' </summary>
    Private Sub SelectOutcomeSignInOnly(ByRef wfitemid As Integer, ByVal PatientId As Integer, ByVal CaseId As Integer)

        Dim cmd As SqlClient.SqlDataReader
        Dim sql As String
        Dim iEveryX As Integer
        Dim dEveryX As Double
        Dim bOutcome1Used As Boolean
        Dim bOutcome2Used As Boolean
        Dim bOutcome3Used As Boolean


        sql = "select count(*), max(visit_date) from visits where patient_id = " & gnCurrentPatientId.ToString & " and case_id = " & gnCurrentCaseId.ToString
        cmd = dbHelper.ExecuteReader(gDBConnection1, CommandType.Text, sql)
        cmd.Read()
        Dim NoVisits As Integer = intNullToEmpty(cmd(0))
        Dim LastVisitDate As DateTime = dtNullToEmpty(cmd(1))
        cmd.Close()

        NoVisits = NoVisits + StartVisitCountAt
        ' NoVisits is 1 only when the case has no recorded visits and a stored offset of 0; the
        ' force tests below then add every set outcome.
        NoVisits = NoVisits + 1

        ' so on this we assume that outcome 1 2 and 3 are factored into the same logic
        If Outcome1 > 0 Or Outcome2 > 0 Or Outcome3 > 0 Then
            ' if we have outcomes here we should assume that these policies step on top of the general kiosk
            ' lets never assume what we pull from the database on the setup on the outcomes can only be used as 
            ' this screen will always sort of a fallback if no patient ouctome based policies are applied.
            If Outcome1 > 0 Then
                ' lets see if there are any "every" or "after" specifications..
                If ForceOutcome1.Trim = "Y" Or NoVisits = 1 Then
                    AddOutcomeWorxflow(Outcome1, wfitemid)
                    gKioskOutcomeToRun.Add((Outcome1 * -1))
                    bOutcome1Used = True
                ElseIf Outcome1Every <> "" And IsNumeric(Outcome1Every) Then
                    ' if there is an every lets see if it matches the visit number 
                    iEveryX = CType(Outcome1Every, Integer)
                    If NoVisits > 0 And iEveryX > 0 Then
                        dEveryX = NoVisits Mod iEveryX
                        If dEveryX = 0 Then
                            ' they have an every X visits and this meets the current count
                            AddOutcomeWorxflow(Outcome1, wfitemid)
                            gKioskOutcomeToRun.Add((Outcome1 * -1))
                            bOutcome1Used = True
                        End If
                    End If
                End If
                If Outcome1After <> "" Then
                    ' After condition is just after so add it all the time if we have not added the run already
                    ' so if after a specific date is turned on add it in.
                    If Today > CDate(Outcome1After) Then
                        ' after should only be applied if every did not force outcome to be used.
                        If Not bOutcome1Used Then
                            AddOutcomeWorxflow(Outcome1, wfitemid)
                            gKioskOutcomeToRun.Add((Outcome1 * -1))
                        End If
                    End If
                End If

            End If
            If Outcome2 > 0 Then
                If ForceOutcome2.Trim = "Y" Or NoVisits = 1 Then
                    AddOutcomeWorxflow(Outcome2, wfitemid)
                    gKioskOutcomeToRun.Add((Outcome2 * -1))
                    bOutcome2Used = True
                ElseIf Outcome2Every <> "" And IsNumeric(Outcome2Every) Then
                    iEveryX = CType(Outcome2Every, Integer)
                    If NoVisits > 0 And iEveryX > 0 Then
                        dEveryX = NoVisits Mod iEveryX
                        If dEveryX = 0 Then
                            AddOutcomeWorxflow(Outcome2, wfitemid)
                            gKioskOutcomeToRun.Add((Outcome2 * -1))
                            bOutcome2Used = True
                        End If
                    End If
                End If
                If Outcome2After <> "" Then
                    If Today > CDate(Outcome2After) Then
                        If Not bOutcome2Used Then
                            AddOutcomeWorxflow(Outcome2, wfitemid)
                            gKioskOutcomeToRun.Add((Outcome2 * -1))
                        End If
                    End If
                End If
            End If
            If Outcome3 > 0 Then
                If ForceOutcome3.Trim = "Y" Or NoVisits = 1 Then
                    AddOutcomeWorxflow(Outcome3, wfitemid)
                    gKioskOutcomeToRun.Add((Outcome3 * -1))
                    bOutcome3Used = True
                ElseIf Outcome3Every <> "" And IsNumeric(Outcome3Every) Then
                    iEveryX = CType(Outcome3Every, Integer)
                    If NoVisits > 0 And iEveryX > 0 Then
                        dEveryX = NoVisits Mod iEveryX
                        If dEveryX = 0 Then
                            AddOutcomeWorxflow(Outcome3, wfitemid)
                            gKioskOutcomeToRun.Add((Outcome3 * -1))
                            bOutcome3Used = True
                        End If
                    End If
                End If
                If Outcome3After <> "" Then
                    If Today > CDate(Outcome3After) Then
                        If Not bOutcome3Used Then
                            AddOutcomeWorxflow(Outcome3, wfitemid)
                            gKioskOutcomeToRun.Add((Outcome3 * -1))
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Adds the five questionnaires whose category ids GetKioskParameters found by name, in this
    ''' fixed order. AddOutcomeWorxflow adds nothing for a category that has no items.
    ''' </summary>
    Private Sub LoadAllOutcomes(ByRef wfitemid As Integer)

        AddOutcomeWorxflow(gOswestryCategoryId, wfitemid)
        AddOutcomeWorxflow(gNeckDisabilityCategoryId, wfitemid)
        AddOutcomeWorxflow(gRolandCategoryId, wfitemid)
        AddOutcomeWorxflow(gPainDisabilityCategoryId, wfitemid)
        AddOutcomeWorxflow(gDLACategoryId, wfitemid)


    End Sub

    ''' <summary>
    ''' Reads default_outcome directly from kiosk_settings, keeping the value from the last row
    ''' read, and adds that questionnaire when the value is above zero.
    ''' </summary>
    Private Sub SelectOutcomeNewPatient(ByRef wfitemid As Integer)
        Dim DefaultOutcomeId As Integer
        Dim s As String
        Dim cmd As SqlClient.SqlDataReader

        s = "select default_outcome from kiosk_settings"
        cmd = dbHelper.ExecuteReader(gDBConnection1, CommandType.Text, s)
        While cmd.Read
            DefaultOutcomeId = intNullToEmpty(cmd("default_outcome"))
        End While
        cmd.Close()

        If DefaultOutcomeId > 0 Then
            AddOutcomeWorxflow(DefaultOutcomeId, wfitemid)
        End If


    End Sub

    ''' <summary>
    ''' Copies one questionnaire category's items into wf_items under the negated category id, in
    ''' sequence order and from the language 1 item rows. The first item is preceded by an
    ''' IntroduceSection screen carrying the matching instruction text, and each Roland item is
    ''' added twice with params 1 and 2. Example: category 12 with three items writes category -12,
    ''' one intro row and three item rows, and advances wfitemid by 4.
    ''' </summary>
    Private Sub AddOutcomeWorxflow(ByVal CategoryId As Integer, ByRef wfitemid As Integer)

        Dim cmd As SqlClient.SqlDataReader
        Dim s As String
        Dim bCategoryAdded As Boolean = False
        Dim dr As DataRow
        Dim SetupInstructions As String

        s = "select a.wf_category_id, a.wf_item_id, c.screen_id, b.name, c.assembly, c.namespace "
        s = s & " from wf_categories_items a, workflow_items b, screens c  "
        s = s & " where a.wf_category_id = " & CategoryId.ToString & " and a.wf_item_id = b.wf_item_id and b.screen_id = c.screen_id and b.language_id=1 "
        s = s & " order by a.sequence_no"
        cmd = dbHelper.ExecuteReader(gDBConnection1, CommandType.Text, s)
        While cmd.Read
            If Not bCategoryAdded Then
                ' Negated once, on the first row, so the category row and every item row share the
                ' same negative id. The comparisons below reverse the sign to recognise the
                ' questionnaire.
                CategoryId = CategoryId * -1

                wfitemid = wfitemid + 1
                dr = dsWorkFlow.Tables("wf_items").NewRow
                dr("wf_category_id") = CategoryId
                dr("wf_item_id") = intNullToEmpty(cmd("wf_item_id"))
                dr("screen_id") = intNullToEmpty(cmd("screen_id"))
                dr("name") = sNullToEmpty(cmd("name"))
                dr("assembly") = "Kiosk.dll"
                dr("namespace") = "melralin.solutions.chirowrite.kiosk.IntroduceSection"

                If CategoryId * -1 = gOswestryCategoryId Then
                    SetupInstructions = gOswestryInstructions
                ElseIf CategoryId * -1 = gDLACategoryId Then
                    SetupInstructions = gDLAInstructions
                ElseIf CategoryId * -1 = gRolandCategoryId Then
                    SetupInstructions = gRolandInstructions
                ElseIf CategoryId * -1 = gNeckDisabilityCategoryId Then
                    SetupInstructions = gNeckDisabilityInstructions
                ElseIf CategoryId * -1 = gPainDisabilityCategoryId Then
                    SetupInstructions = gPainDisabilityInstructions
                End If

                dr("params") = SetupInstructions

                dsWorkFlow.Tables("wf_items").Rows.Add(dr)
            End If

            ' wfitemid advances with every row as a running count, but these rows take their
            ' wf_item_id from the database item.
            wfitemid = wfitemid + 1
            dr = dsWorkFlow.Tables("wf_items").NewRow
            dr("wf_category_id") = CategoryId
            dr("wf_item_id") = intNullToEmpty(cmd("wf_item_id"))
            dr("screen_id") = intNullToEmpty(cmd("screen_id"))
            dr("name") = sNullToEmpty(cmd("name"))
            dr("assembly") = sNullToEmpty(cmd("assembly"))
            dr("namespace") = sNullToEmpty(cmd("namespace"))
            If CategoryId * -1 = gRolandCategoryId Then
                dr("params") = "1"
            Else
                dr("params") = ""
            End If
            dsWorkFlow.Tables("wf_items").Rows.Add(dr)
            bCategoryAdded = True
            ' A Roland item is emitted as two screens, with params 1 then 2, both carrying the
            ' same database item id.
            If CategoryId * -1 = gRolandCategoryId Then
                wfitemid = wfitemid + 1
                dr = dsWorkFlow.Tables("wf_items").NewRow
                dr("wf_category_id") = CategoryId
                dr("wf_item_id") = intNullToEmpty(cmd("wf_item_id"))
                dr("screen_id") = intNullToEmpty(cmd("screen_id"))
                dr("name") = sNullToEmpty(cmd("name"))
                dr("assembly") = sNullToEmpty(cmd("assembly"))
                dr("namespace") = sNullToEmpty(cmd("namespace"))
                dr("params") = "2"
                dsWorkFlow.Tables("wf_items").Rows.Add(dr)
            End If
        End While
        cmd.Close()
        ' The category row is added after the loop, so a category with no items leaves no empty
        ' category. CategoryId is already negated here because at least one row ran.
        If bCategoryAdded Then
            dr = dsWorkFlow.Tables("wf_categories").NewRow
            dr("wf_category_id") = CategoryId
            dr("wf_id") = 1
            dr("name") = "Additional Flow"
            dsWorkFlow.Tables("wf_categories").Rows.Add(dr)
        End If


    End Sub

    ''' <summary>
    ''' Builds workflow 2, with category 2 holding four ExistingComplaint detail screens whose
    ''' params are 1 to 4; the fourth uses screen 1010 instead of 1001. wfitemid advances by 4.
    ''' </summary>
    Private Sub AddSubFlows(ByRef WfItemId As Integer)
        Dim dr As DataRow

        dr = dsWorkFlow.Tables("workflows").NewRow
        dr("wf_id") = 2
        dr("name") = "Complaint details Flow"
        dsWorkFlow.Tables("workflows").Rows.Add(dr)

        dr = dsWorkFlow.Tables("wf_categories").NewRow
        dr("wf_category_id") = 2
        dr("wf_id") = 2
        dr("name") = "details Flow"
        dsWorkFlow.Tables("wf_categories").Rows.Add(dr)


        'Sub flow for details 1 
        WfItemId = WfItemId + 1
        dr = dsWorkFlow.Tables("wf_items").NewRow
        dr("wf_category_id") = 2
        dr("wf_item_id") = WfItemId
        dr("screen_id") = 1001
        dr("name") = "details"
        dr("assembly") = "Kiosk.dll"
        dr("namespace") = "melralin.solutions.chirowrite.kiosk.ExistingComplaint"
        dr("params") = "1"
        dsWorkFlow.Tables("wf_items").Rows.Add(dr)

        'Sub flow for details 2
        WfItemId = WfItemId + 1
        dr = dsWorkFlow.Tables("wf_items").NewRow
        dr("wf_category_id") = 2
        dr("wf_item_id") = WfItemId
        dr("screen_id") = 1001
        dr("name") = "details"
        dr("assembly") = "Kiosk.dll"
        dr("namespace") = "melralin.solutions.chirowrite.kiosk.ExistingComplaint"
        dr("params") = "2"
        dsWorkFlow.Tables("wf_items").Rows.Add(dr)

        'Sub flow for details 3
        WfItemId = WfItemId + 1
        dr = dsWorkFlow.Tables("wf_items").NewRow
        dr("wf_category_id") = 2
        dr("wf_item_id") = WfItemId
        dr("screen_id") = 1001
        dr("name") = "details"
        dr("assembly") = "Kiosk.dll"
        dr("namespace") = "melralin.solutions.chirowrite.kiosk.ExistingComplaint"
        dr("params") = "3"
        dsWorkFlow.Tables("wf_items").Rows.Add(dr)

        'Sub flow for sub flow test
        WfItemId = WfItemId + 1
        dr = dsWorkFlow.Tables("wf_items").NewRow
        dr("wf_category_id") = 2
        dr("wf_item_id") = WfItemId
        dr("screen_id") = 1010
        dr("name") = "details"
        dr("assembly") = "Kiosk.dll"
        dr("namespace") = "melralin.solutions.chirowrite.kiosk.ExistingComplaint"
        dr("params") = "4"
        dsWorkFlow.Tables("wf_items").Rows.Add(dr)


    End Sub

    ''' <summary>
    ''' Adds one category containing an intro screen that shows gMedHistInstructions, followed by
    ''' three medical-history pages with params 2, 3 and 4. Each row takes the current wfitemid as
    ''' its item id, and wfitemid advances by 4.
    ''' </summary>
    Private Sub AddMedicalHistory(ByVal CategoryId As Integer, ByRef wfitemid As Integer)

        ' add the medical history flow

        Dim dr As DataRow

        dr = dsWorkFlow.Tables("wf_categories").NewRow
        dr("wf_category_id") = CategoryId
        dr("wf_id") = 1
        dr("name") = "Med Hist"
        dsWorkFlow.Tables("wf_categories").Rows.Add(dr)

        ' introduce the Medicla History  
        wfitemid = wfitemid + 1
        dr = dsWorkFlow.Tables("wf_items").NewRow
        dr("wf_category_id") = CategoryId
        dr("wf_item_id") = wfitemid
        dr("screen_id") = 400
        dr("name") = "Intro Med Hist 1"
        dr("assembly") = "Kiosk.dll"
        dr("namespace") = "melralin.solutions.chirowrite.kiosk.IntroduceSection"
        dr("params") = gMedHistInstructions
        dsWorkFlow.Tables("wf_items").Rows.Add(dr)

        ' Medical History 1
        wfitemid = wfitemid + 1
        dr = dsWorkFlow.Tables("wf_items").NewRow
        dr("wf_category_id") = CategoryId
        dr("wf_item_id") = wfitemid
        dr("screen_id") = 400
        dr("name") = "Med Hist 1"
        dr("assembly") = "DailyLivingAssessment.dll"
        dr("namespace") = "melralin.solutions.chirowrite.dailylivingassessment.acMedicalHistory"
        dr("params") = "2"
        dsWorkFlow.Tables("wf_items").Rows.Add(dr)

        ' Medical History 2
        wfitemid = wfitemid + 1
        dr = dsWorkFlow.Tables("wf_items").NewRow
        dr("wf_category_id") = CategoryId
        dr("wf_item_id") = wfitemid
        dr("screen_id") = 400
        dr("name") = "Med Hist 1"
        dr("assembly") = "DailyLivingAssessment.dll"
        dr("namespace") = "melralin.solutions.chirowrite.dailylivingassessment.acMedicalHistory"
        dr("params") = "3"
        dsWorkFlow.Tables("wf_items").Rows.Add(dr)

        ' Medical History 3
        wfitemid = wfitemid + 1
        dr = dsWorkFlow.Tables("wf_items").NewRow
        dr("wf_category_id") = CategoryId
        dr("wf_item_id") = wfitemid
        dr("screen_id") = 400
        dr("name") = "Med Hist 1"
        dr("assembly") = "DailyLivingAssessment.dll"
        dr("namespace") = "melralin.solutions.chirowrite.dailylivingassessment.acMedicalHistory"
        dr("params") = "4"
        dsWorkFlow.Tables("wf_items").Rows.Add(dr)

    End Sub

    ''' <summary>
    ''' Adds the MVA category with an intro screen and seven MVA pages, each with params 2. Every
    ''' row uses the category id as its wf_item_id, while wfitemid still advances by 8.
    ''' </summary>
    Private Sub AddMVA(ByVal CategoryId As Integer, ByRef wfitemid As Integer)

        ' add the MVA flow

        Dim dr As DataRow

        dr = dsWorkFlow.Tables("wf_categories").NewRow
        dr("wf_category_id") = CategoryId
        dr("wf_id") = 1
        dr("name") = "MVA"
        dsWorkFlow.Tables("wf_categories").Rows.Add(dr)

        ' introduce the MVA
        wfitemid = wfitemid + 1
        dr = dsWorkFlow.Tables("wf_items").NewRow
        dr("wf_category_id") = CategoryId
        dr("wf_item_id") = CategoryId
        dr("screen_id") = 400
        dr("name") = "Intro MVA"
        dr("assembly") = "Kiosk.dll"
        dr("namespace") = "melralin.solutions.chirowrite.kiosk.IntroduceSection"
        dr("params") = gMVAInstructions
        dsWorkFlow.Tables("wf_items").Rows.Add(dr)

        ' MVA 1
        wfitemid = wfitemid + 1
        dr = dsWorkFlow.Tables("wf_items").NewRow
        dr("wf_category_id") = CategoryId
        dr("wf_item_id") = CategoryId
        dr("screen_id") = 400
        dr("name") = "MVA 1"
        dr("assembly") = "Kiosk.dll"
        dr("namespace") = "melralin.solutions.chirowrite.kiosk.MVA1"
        dr("params") = "2"
        dsWorkFlow.Tables("wf_items").Rows.Add(dr)

        ' MVA 2
        wfitemid = wfitemid + 1
        dr = dsWorkFlow.Tables("wf_items").NewRow
        dr("wf_category_id") = CategoryId
        dr("wf_item_id") = CategoryId
        dr("screen_id") = 400
        dr("name") = "MVA 2"
        dr("assembly") = "Kiosk.dll"
        dr("namespace") = "melralin.solutions.chirowrite.kiosk.MVA2"
        dr("params") = "2"
        dsWorkFlow.Tables("wf_items").Rows.Add(dr)

        ' MVA 3
        wfitemid = wfitemid + 1
        dr = dsWorkFlow.Tables("wf_items").NewRow
        dr("wf_category_id") = CategoryId
        dr("wf_item_id") = CategoryId
        dr("screen_id") = 400
        dr("name") = "MVA 3"
        dr("assembly") = "Kiosk.dll"
        dr("namespace") = "melralin.solutions.chirowrite.kiosk.MVA3"
        dr("params") = "2"
        dsWorkFlow.Tables("wf_items").Rows.Add(dr)

        'MVA 3_1
        wfitemid = wfitemid + 1
        dr = dsWorkFlow.Tables("wf_items").NewRow
        dr("wf_category_id") = CategoryId
        dr("wf_item_id") = CategoryId
        dr("screen_id") = 400
        dr("name") = "MVA 3_1"
        dr("assembly") = "Kiosk.dll"
        dr("namespace") = "melralin.solutions.chirowrite.kiosk.MVA3_1"
        dr("params") = "2"
        dsWorkFlow.Tables("wf_items").Rows.Add(dr)

        ' MVA 4
        wfitemid = wfitemid + 1
        dr = dsWorkFlow.Tables("wf_items").NewRow
        dr("wf_category_id") = CategoryId
        dr("wf_item_id") = CategoryId
        dr("screen_id") = 400
        dr("name") = "MVA 4"
        dr("assembly") = "Kiosk.dll"
        dr("namespace") = "melralin.solutions.chirowrite.kiosk.MVA4"
        dr("params") = "2"
        dsWorkFlow.Tables("wf_items").Rows.Add(dr)

        'MVA 4_1
        wfitemid = wfitemid + 1
        dr = dsWorkFlow.Tables("wf_items").NewRow
        dr("wf_category_id") = CategoryId
        dr("wf_item_id") = CategoryId
        dr("screen_id") = 400
        dr("name") = "MVA 4_1"
        dr("assembly") = "Kiosk.dll"
        dr("namespace") = "melralin.solutions.chirowrite.kiosk.MVA4_1"
        dr("params") = "2"
        dsWorkFlow.Tables("wf_items").Rows.Add(dr)

        ' MVA 5
        wfitemid = wfitemid + 1
        dr = dsWorkFlow.Tables("wf_items").NewRow
        dr("wf_category_id") = CategoryId
        dr("wf_item_id") = CategoryId
        dr("screen_id") = 400
        dr("name") = "MVA 5"
        dr("assembly") = "Kiosk.dll"
        dr("namespace") = "melralin.solutions.chirowrite.kiosk.MVA5"
        dr("params") = "2"
        dsWorkFlow.Tables("wf_items").Rows.Add(dr)

        ' MVA 6
        wfitemid = wfitemid + 1
        dr = dsWorkFlow.Tables("wf_items").NewRow
        dr("wf_category_id") = CategoryId
        dr("wf_item_id") = CategoryId
        dr("screen_id") = 400
        dr("name") = "MVA 6"
        dr("assembly") = "Kiosk.dll"
        dr("namespace") = "melralin.solutions.chirowrite.kiosk.MVA6"
        dr("params") = "2"
        dsWorkFlow.Tables("wf_items").Rows.Add(dr)

    End Sub

    ''' <summary>
    ''' Sets gnCurrentCaseId to the patient's highest case_id whose status is null or anything other
    ''' than InActive, leaving it unchanged when there is none. It returns True in every case.
    ''' </summary>
    Private Function DetermineCaseToUse() As Boolean

        Dim s As String
        Dim cmd As SqlClient.SqlDataReader

        s = " set rowcount 1 "
        s = s & " select case_id from cases where patient_id = " & gnCurrentPatientId.ToString & "  and (status is null or status != 'InActive') "
        s = s & " order by case_id desc"
        s = s & " set rowcount 0 "
        cmd = dbHelper.ExecuteReader(gDBConnection1, CommandType.Text, s)
        If cmd.Read Then gnCurrentCaseId = intNullToEmpty(cmd(0))
        cmd.Close()

        Return True

    End Function

    ''' <summary>
    ''' BuildPatientFlow opens today's kiosk visit through this call.
    ''' </summary>
    Private Sub StartKioskVisit()

        InsertKioskVisit()

    End Sub

    ''' <summary>
    ''' Reuses the kiosk visit already stored today for this patient and case, or creates one with
    ''' the next id after the largest in k_visits. Either way, gnCurrentVisitId holds the visit id
    ''' afterwards. Dates use the first ten characters of the universal sortable format, yyyy-MM-dd.
    ''' </summary>
    Private Sub InsertKioskVisit()

        Dim cmd As SqlClient.SqlDataReader
        Dim sql As String
        Dim lastvisitid As Integer = 0

        ' Looks the visit up by today's date on the kiosk connection, so a second flow built for
        ' the same patient and case on the same day reuses the visit.
        sql = "select visit_id from k_visits where patient_id = " & gnCurrentPatientId.ToString & " and case_id = " & gnCurrentCaseId.ToString & " and visit_date = '" & Today.ToString("u").Substring(0, 10) & "'"
        cmd = dbHelper.ExecuteReader(gDBConnection2, CommandType.Text, sql)
        If cmd.Read Then
            lastvisitid = intNullToEmpty(cmd(0))
            gnCurrentVisitId = lastvisitid
        End If
        cmd.Close()

        If lastvisitid > 0 Then
            ' this visit has already been inserted because the item on the chart was touched or something
            ' create visit puts out so you never know.
            Return
        End If

        sql = " select max(visit_id) from k_visits"
        cmd = dbHelper.ExecuteReader(gDBConnection2, CommandType.Text, sql)
        If cmd.Read Then
            lastvisitid = intNullToEmpty(cmd(0))
        End If
        cmd.Close()

        ' Example: a largest existing id of 340 makes this visit 341.
        gnCurrentVisitId = lastvisitid + 1

        sql = "insert into k_visits (patient_id, case_id, visit_id, visit_date, row_version, create_dt, visit_type_id) values ("
        sql = sql & gnCurrentPatientId.ToString & ", " & gnCurrentCaseId.ToString & ", " & gnCurrentVisitId.ToString
        sql = sql & ",'" & Today.ToString("u").Substring(0, 10) & "'"
        sql = sql & ", 1, getdate(), 2)"
        dbHelper.ExecuteNonQuery(gDBConnection2, CommandType.Text, sql)

    End Sub

    ''' <summary>
    ''' Returns the kiosk complaint id for this image area on the current visit, reusing an existing
    ''' row when there is one. Otherwise it takes the largest complaint_id plus one (57 gives 58)
    ''' and inserts the row under an if-not-exists guard for the same patient, case, visit and image
    ''' area.
    ''' </summary>
    Private Function InsertComplaintToKioskTable(ByVal ImageAreasId As Integer, ByVal Location As String, ByVal SequenceNo As Integer, ByVal PainType As String, ByVal BodySide As String) As Integer

        Dim complaintId As Integer
        Dim cmd As SqlClient.SqlDataReader
        Dim sql As String

        ' Building the flow again on the same day finds the row inserted the first time and
        ' returns its id without writing anything.
        sql = "select complaint_id from k_patient_complaints where patient_id = " & gnCurrentPatientId.ToString & " and case_id = " & gnCurrentCaseId.ToString & " and visit_id = " & gnCurrentVisitId.ToString & " and image_areas_id = " & ImageAreasId.ToString
        cmd = dbHelper.ExecuteReader(gDBConnection2, CommandType.Text, sql)
        If cmd.Read Then
            complaintId = intNullToEmpty(cmd(0))
        End If
        cmd.Close()
        If complaintId > 0 Then
            Return complaintId
        End If

        sql = " select max(complaint_id) from k_patient_complaints"
        cmd = dbHelper.ExecuteReader(gDBConnection2, CommandType.Text, sql)
        If cmd.Read Then
            complaintId = intNullToEmpty(cmd(0))
        End If
        cmd.Close()

        complaintId = complaintId + 1

        sql = "if not exists (select * from k_patient_complaints where patient_id = " & gnCurrentPatientId.ToString _
        & " and case_id = " & gnCurrentCaseId.ToString _
        & " and visit_id = " & gnCurrentVisitId.ToString _
        & " and image_areas_id = " & ImageAreasId.ToString _
        & " )"
        sql = sql & " begin "

        sql = sql & "insert into k_patient_complaints (patient_id, case_id, visit_id, complaint_id, image_areas_id,sequence_no,location,body_side,pain_type,row_version,create_dt ) values ("
        sql = sql & gnCurrentPatientId.ToString & "," & gnCurrentCaseId.ToString & "," & gnCurrentVisitId.ToString
        sql = sql & "," & complaintId.ToString & "," & ImageAreasId.ToString & "," & SequenceNo.ToString & ","
        ' Quotes in the text values are doubled so they stay inside their SQL literals.
        sql = sql & "'" & Replace(Location, "'", "''") & "',"
        sql = sql & "'" & Replace(BodySide, "'", "''") & "',"
        sql = sql & "'" & Replace(PainType, "'", "''") & "',"
        sql = sql & "1,getdate())"

        sql = sql & " end "
        dbHelper.ExecuteNonQuery(gDBConnection2, CommandType.Text, sql)
        Return complaintId

    End Function

#End Region

#Region " Patient Interface Support "

    ''' <summary>
    ''' Builds three lookup lists: control translations grouped by control_id with one entry per
    ''' language, the instruction and message texts of each kiosk_settings row keyed by language_id,
    ''' and image option type descriptions grouped by type. Because a group is appended only when
    ''' the next id appears, each grouped list begins with the initial unset value, and its final
    ''' group is appended after the loop.
    ''' </summary>
    Private Sub LoadLanguageArray()

        Dim cmd As SqlClient.SqlDataReader
        Dim sql As String
        Dim iCurrentControlId As Integer
        Dim iprevcontrolid As Integer
        Dim iprevtypeid As Integer = 0
        Dim Translation As TranslationItemStruct
        Dim TranslationControl As TranslationControlItemStruct
        Dim TranslationOptionsControl As TranslationControlItemStruct
        Dim InstructionsTranslation As InstructionsTranslationItem

        iCurrentControlId = 0
        iprevcontrolid = 0
        gLanguageTranslationsArray.Clear()

        sql = "select control_id, language_id, translation_str, english_str from language_translations order by control_id, language_id"
        cmd = dbHelper.ExecuteReader(gDBConnection1, CommandType.Text, sql)
        While cmd.Read
            ' Rows are ordered by control_id, so each change of id starts a new group and appends
            ' the group that was being built.
            If iprevcontrolid <> intNullToEmpty(cmd("control_id")) Then
                gLanguageTranslationsArray.Add(TranslationControl)
                TranslationControl = New TranslationControlItemStruct
                TranslationControl.TranslationArray = New ArrayList
                TranslationControl.ControlId = intNullToEmpty(cmd("control_id"))
            End If
            Translation = New TranslationItemStruct
            Translation.LanguageId = intNullToEmpty(cmd("language_id"))
            Translation.TranslationString = sNullToEmpty(cmd("translation_str"))
            Translation.EnglishString = sNullToEmpty(cmd("english_str"))
            TranslationControl.TranslationArray.Add(Translation)

            iprevcontrolid = intNullToEmpty(cmd("control_id"))
        End While
        cmd.Close()
        ' Appends the final group, which no later change of id would add.
        gLanguageTranslationsArray.Add(TranslationControl)

        gInstructionsTranslationsArray.Clear()
        sql = "select language_id, med_hist_instructions, mva_instructions, oswestry_instructions, neck_disability_instructions, "
        sql = sql & " rolland_instructions, pain_disability_instructions, dla_instructions, welcome_message_new, welcome_message_existing, "
        sql = sql & " final_message, signature_message, welcome_message_kiosk from kiosk_settings"

        cmd = dbHelper.ExecuteReader(gDBConnection1, CommandType.Text, sql)
        ' One entry per kiosk_settings row, tagged with that row's language_id.
        While cmd.Read
            Translation = New TranslationItemStruct
            InstructionsTranslation = New InstructionsTranslationItem
            Translation.LanguageId = intNullToEmpty(cmd(0))
            InstructionsTranslation.MedHistInstructions = sNullToEmpty(cmd("med_hist_instructions"))
            InstructionsTranslation.MVAInstructions = sNullToEmpty(cmd("mva_instructions"))
            InstructionsTranslation.OswestryInstructions = sNullToEmpty(cmd("oswestry_instructions"))
            InstructionsTranslation.NeckDisabilityInstructions = sNullToEmpty(cmd("neck_disability_instructions"))
            InstructionsTranslation.RolandInstructions = sNullToEmpty(cmd("rolland_instructions"))
            InstructionsTranslation.PainDisabilityInstructions = sNullToEmpty(cmd("pain_disability_instructions"))
            InstructionsTranslation.DLAInstructions = sNullToEmpty(cmd("dla_instructions"))
            InstructionsTranslation.WelcomeMessageNew = sNullToEmpty(cmd("welcome_message_new"))
            InstructionsTranslation.WelcomeMessageExisting = sNullToEmpty(cmd("welcome_message_existing"))
            InstructionsTranslation.FinalMessage = sNullToEmpty(cmd("final_message"))
            InstructionsTranslation.SignatureMessage = sNullToEmpty(cmd("signature_message"))
            InstructionsTranslation.WelcomeMessageKioskMain = sNullToEmpty(cmd("welcome_message_kiosk"))
            Translation.KioskInstructions = InstructionsTranslation
            gInstructionsTranslationsArray.Add(Translation)
        End While
        cmd.Close()

        ' load up the image option translations
        Dim iTypePrev As Integer = 0
        gOptionTypeTranslationsArray.Clear()
        ' The *= outer join keeps option types that have no translation rows; for those, the
        ' language id and translated description come back null.
        sql = "select a.option_type_id, a.description eng_desc, b.description trans_desc, b.language_id from image_option_types a, image_option_translations b where a.option_type_id*=b.option_type_id order by a.option_type_id, b.language_id"
        cmd = dbHelper.ExecuteReader(gDBConnection1, CommandType.Text, sql)
        While cmd.Read
            If iTypePrev <> intNullToEmpty(cmd("option_type_id")) Then
                gOptionTypeTranslationsArray.Add(TranslationOptionsControl)
                TranslationOptionsControl = New TranslationControlItemStruct
                TranslationOptionsControl.TranslationArray = New ArrayList
                TranslationOptionsControl.ControlId = intNullToEmpty(cmd("option_type_id"))
            End If
            Translation = New TranslationItemStruct
            Translation.LanguageId = intNullToEmpty(cmd("language_id"))
            Translation.TranslationString = sNullToEmpty(cmd("trans_desc"))
            Translation.EnglishString = sNullToEmpty(cmd("eng_desc"))
            TranslationOptionsControl.TranslationArray.Add(Translation)

            iTypePrev = intNullToEmpty(cmd("option_type_id"))
        End While
        cmd.Close()
        gOptionTypeTranslationsArray.Add(TranslationOptionsControl)

    End Sub

    ''' <summary>
    ''' Switches every instruction, welcome and final text to the set stored for the language,
    ''' refreshes the welcome label and retranslates the form's controls. The flow builders read
    ''' these fields and globals, so the language chosen before check-in is the one the next flow
    ''' uses.
    ''' </summary>
    Private Sub LanguageChanged(ByVal languageId As Integer)

        Dim InstructionsTranslations As InstructionsTranslationItem

        ' Looked up in the list that LoadLanguageArray built.
        InstructionsTranslations = GetInstructionTranslationItem(languageId)
        gMedHistInstructions = InstructionsTranslations.MedHistInstructions
        gMVAInstructions = InstructionsTranslations.MVAInstructions
        gOswestryInstructions = InstructionsTranslations.OswestryInstructions
        gNeckDisabilityInstructions = InstructionsTranslations.NeckDisabilityInstructions
        gRolandInstructions = InstructionsTranslations.RolandInstructions
        gPainDisabilityInstructions = InstructionsTranslations.PainDisabilityInstructions
        gDLAInstructions = InstructionsTranslations.DLAInstructions
        WelcomeMessageNew = InstructionsTranslations.WelcomeMessageNew
        WelcomeMessageExisting = InstructionsTranslations.WelcomeMessageExisting
        FinalMessage = InstructionsTranslations.FinalMessage
        SignatureMessage = InstructionsTranslations.SignatureMessage
        gKioskWelcomeMessage = InstructionsTranslations.WelcomeMessageKioskMain
        lblWelcome.Text = gKioskWelcomeMessage

        UpdateControlTranslations(Me, languageId)


    End Sub

#End Region

#Region " Patient Language Preference "

    ''' <summary>
    ''' Toggles between language ids 1 and 2. The caption reads English while id 2 is active and
    ''' Spanish while id 1 is active, as ResetLanguage sets it.
    ''' </summary>
    Private Sub btnLanguagePref_Click(sender As System.Object, e As System.EventArgs) Handles btnLanguagePref.Click

        If languageSelectionId = 1 Then
            btnLanguagePref.Text = "English"
            languageSelectionId = 2
            LanguageChanged(languageSelectionId)
        ElseIf languageSelectionId = 2 Then
            btnLanguagePref.Text = "Spanish"
            languageSelectionId = 1
            LanguageChanged(languageSelectionId)
        End If
    End Sub

    ''' <summary>
    ''' Called from SetForStartup, so every return to the idle screen restores language 1 and its
    ''' texts.
    ''' </summary>
    Private Sub ResetLanguage()

        Dim lanuageName As String = "Spanish"
        languageSelectionId = 1
        LanguageChanged(languageSelectionId)
        btnLanguagePref.Text = lanuageName

    End Sub

#End Region

#Region " KIOSK BACKGROUND"
    ''' <summary>
    ''' Draws the horizontal gradient background after the base painting.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)

        DrawGradientFromPaint(e, Me, System.Drawing.Drawing2D.LinearGradientMode.Horizontal)
    End Sub
#End Region

End Class
