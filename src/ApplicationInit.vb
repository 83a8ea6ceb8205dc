' Loads the application's startup configuration from the database and local files into shared
' globals and datasets: workflow and subjective-option tables, system, certified, report,
' scheduler, charge and kiosk settings, a custom spelling dictionary and per-table copy SQL.
' YesThisIsTheNewEntrancePoint drives the sequence and calls the Init and Load methods in a fixed
' order, because later steps read flags that earlier ones set. InitWorkflow filters screens on
' gEnablePostProcedureSigning from InitSystemSettings, and the final rename loop needs the
' wf_items table that InitWorkflow fills. Each settings method runs a query on gDBConnection1
' through dbHelper or a SqlDataAdapter, maps the text columns to Boolean, string or numeric
' globals, and closes its reader. Configured image paths are opened as streams and decoded into
' Image globals, and a message box appears when a configured file does not exist.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports melralin.solutions.globals
Imports melralin.solutions.swdbhelper

''' <summary>
''' Methods here write their results into shared globals and datasets rather than returning them, so
''' callers read the configuration from those globals after the startup sequence has run.
''' </summary>
Public Class ApplicationInit

    Private PicturePath1 As String
    Private PicturePath2 As String
    Private PicturePath3 As String
    Private PicturePath4 As String
    Private PicturePath5 As String
    Private CasePicturePath As String
    '##########################################################################################################

    'Attention! XChargeInit(), InitDictionary(), LoadVisitCopySql(), TempCopyDailyLiving() and XChargeInit()
    'have to be copied to crmenu. .....

    Public Sub YesThisIsTheNewEntrancePoint()
        '//Initialize everything

        InitSubjectiveOptions()
        ' InitSystemSettings must run before InitWorkflow, because InitWorkflow adds a screen
        ' filter based on gEnablePostProcedureSigning, which is set only there, and because the
        ' rename block at the end tests gUseJointDysfunction.
        InitSystemSettings()
        InitCertifiedSettings()
        IntitReportSettings()
        InitSchedulerSettings()
        InitWorkflow()
        InitDictionary()
        XChargeInit()
        swglobals.LoadDailyLiving()
        ' The combo box values and a new WorxPhrase are loaded only when gRunningQuixote is False;
        ' the static combo values below are loaded in both cases.
        If gRunningQuixote = False Then
            swglobals.LoadComboBoxValues()
            swglobals.gWorxPhrase = New WorxPhrase
        End If

        swglobals.LoadComboBoxStaticValues()

        ' Builds and stores the per-table SQL strings after all settings are loaded, so any global
        ' that BuildVisitCopySql reads is already in place.
        LoadVisitCopySql()
        ' Kiosk images are loaded only in kiosk mode; the two kiosk flags read by
        ' InitSystemSettings are loaded in every mode.
        If gRunAsKiosk = True Then Call InitKioskSettings()

        ' The help file path comes from the executable's startup folder and not from
        ' gApplicationDirectory, so it does not follow a configured system_path.
        gHelpFile = Application.StartupPath & "\ChiroWrite.chm"

        ' Tables(2) is the third table InitWorkflow fills, wf_items, when dsWorkFlow starts with
        ' no tables. The rename happens only in memory, because no adapter update is issued for
        ' these rows.
        If gUseJointDysfunction = True Then

            Dim OriginalTable As DataTable = dsWorkFlow.Tables(2)
            Dim OriginalRow As DataRow

            For Each OriginalRow In OriginalTable.Rows
                ' The match is exact and case-sensitive: 'Subluxation' becomes 'Joint
                ' Dysfunction', while 'subluxation' or 'Subluxation Listing' stay unchanged.
                If Convert.ToString(OriginalRow("name")) = "Subluxation" Then
                    OriginalRow("name") = "Joint Dysfunction"
                End If
            Next

        End If

    End Sub

    ''' <summary>
    ''' Fills dsWorkFlow with three tables (workflows, their categories and their items), each
    ''' filtered by feature flags and ordered by its sequence column. It then links them with two
    ''' DataRelations so that code can move from a workflow to its categories and from a category to
    ''' its items.
    ''' </summary>
    Public Sub InitWorkflow()
        Dim cmdString As String
        Dim wfItemsDA As SqlDataAdapter
        Dim wfCategoriesDA As SqlDataAdapter
        Dim wfDA As SqlDataAdapter

        Dim pkColumn, fkColumn As DataColumn
        Dim OriginalTable As DataTable

        '//Grab workflows
        cmdString = "select wf_id, name from workflows "
        ' When medical is disabled, only the workflow named 'Medical' is dropped. Its categories
        ' and items are still loaded, so some child rows can lack a parent, and the relations
        ' below can be added only because EnforceConstraints is switched off first.
        If gMedicalEnabled = False Then cmdString += "where name != 'Medical'"
        ' Example: with medical enabled the text becomes 'select wf_id, name from workflows  order
        ' by sequence'; the leading space keeps the order clause apart from the optional where
        ' clause.
        cmdString += " order by sequence"
        wfDA = New SqlClient.SqlDataAdapter(cmdString, gDBConnection1)
        wfDA.Fill(dsWorkFlow, "workflows")

        '//Grab workflow categories
        cmdString = "select wf_category_id, wf_id, name from wf_categories "
        ' With gbEnableVersion2 False, only the 'Patient Complaints' category of workflow 1 is
        ' excluded; a category with the same name under another workflow is still loaded.
        If gbEnableVersion2 = False Then cmdString += "where not (wf_id = 1 and name = 'Patient Complaints')"
        cmdString += " order by sequence_no"
        wfCategoriesDA = New SqlClient.SqlDataAdapter(cmdString, gDBConnection1)
        wfCategoriesDA.Fill(dsWorkFlow, "wf_categories")

        '//Grab workflow items
        cmdString = "select a.wf_category_id, a.wf_item_id, c.screen_id, b.name, c.assembly, c.namespace" & _
                    " from wf_categories_items a, workflow_items b, screens c" & _
                    " where a.wf_item_id = b.wf_item_id and b.screen_id = c.screen_id and b.language_id=1 "

        ' Screen 83 is left out unless gPMPVersion is True, and screen 84 is left out unless
        ' post-procedure signing is enabled. Each flag appends its own and-clause, so both can
        ' apply at once.
        If gPMPVersion = False Then cmdString += " and c.screen_id not in (83) "
        If gEnablePostProcedureSigning = False Then cmdString += " and c.screen_id not in (84) "

        cmdString += " order by a.sequence_no"
        wfItemsDA = New SqlClient.SqlDataAdapter(cmdString, gDBConnection1)
        ' The implicit three-way join yields one row per category-item link, carrying the screen's
        ' assembly and namespace, and takes item names for language_id 1 only.
        wfItemsDA.Fill(dsWorkFlow, "wf_items")

        '//relate table for navigation
        dsWorkFlow.EnforceConstraints = False
        ' Relations are located by table and column position: Tables(0) column 0 is
        ' workflows.wf_id and Tables(1) column 1 is wf_categories.wf_id. Reordering a select list
        ' or the Fill calls would link the wrong columns.
        pkColumn = dsWorkFlow.Tables(0).Columns(0)
        fkColumn = dsWorkFlow.Tables(1).Columns(1)
        dsWorkFlow.Relations.Add("WfWfCat", pkColumn, fkColumn)

        ' WfCatItems links wf_categories.wf_category_id to wf_items.wf_category_id. Relation names
        ' must be unique within a dataset, so this method runs once per dsWorkFlow; a second call
        ' would hit the names already added.
        pkColumn = dsWorkFlow.Tables(1).Columns(0)
        fkColumn = dsWorkFlow.Tables(2).Columns(0)
        dsWorkFlow.Relations.Add("WfCatItems", pkColumn, fkColumn)

    End Sub

    ''' <summary>
    ''' Loads four image lookup tables into dsSubjectiveOptions: image disciplines, the clickable
    ''' areas of each image, the options of each area, and the option types joined from
    ''' image_option_types. No relations are created, so rows are tied together only by the shared
    ''' image_id, image_areas_id and option_id values.
    ''' </summary>
    Public Sub InitSubjectiveOptions()

        Dim wfDA As SqlDataAdapter

        Dim pkColumn, fkColumn As DataColumn
        Dim cmdString As String
        cmdString = "select image_id, description, image_file_name from image_discipline"
        Dim imageDisciplineDA As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(cmdString, gDBConnection1)
        imageDisciplineDA.Fill(dsSubjectiveOptions, "image_discipline")

        cmdString = "select image_id, image_areas_id, description, coordinates, selected_color, tooltip_text" & _
                    " from image_areas"
        Dim imageAreasDA As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(cmdString, gDBConnection1)
        imageAreasDA.Fill(dsSubjectiveOptions, "image_areas")

        cmdString = "select image_id, image_areas_id, option_id, description, option_type" & _
                    " from image_areas_options"
        Dim imageAreaOptionsDA As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(cmdString, gDBConnection1)
        imageAreaOptionsDA.Fill(dsSubjectiveOptions, "image_areas_options")

        ' Ordering by option_id and then by sequence_no returns the types of each option together
        ' and in sequence order, so readers of this table can take rows as they come.
        cmdString = "select image_id, image_areas_id, a.option_id, a.option_type, c.description, b.sequence_no, b.option_type_id" & _
                    " from image_areas_options a, image_areas_options_types b, image_option_types c" & _
                    " where a.option_id = b.option_id" & _
                    " and b.option_type_id = c.option_type_id" & _
                    " order by a.option_id, b.sequence_no"
        Dim imageAreaOptionsTypesDA As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(cmdString, gDBConnection1)
        imageAreaOptionsTypesDA.Fill(dsSubjectiveOptions, "image_areas_options_types")

        dsSubjectiveOptions.EnforceConstraints = False

    End Sub

    ''' <summary>
    ''' Reads the MU_setup row into the rcopia and meaningful-use globals, derives gDrFirstEnabled,
    ''' checks whether a database named 'codes' exists on the server, and loads the info icon
    ''' bitmap.
    ''' </summary>
    Public Sub InitCertifiedSettings()
        Dim cmdString As String
        Dim results As SqlDataReader

        ' gDrFirstEnabled is reset before the read, so after this call it is True only when
        ' rcopia_portal_system_name is non-empty in the current data.
        gDrFirstEnabled = False
        cmdString = "SELECT rcopia_portal_system_name, rcopia_practice_user_name, rcopia_user_external_id, rcopia_user_id, " & _
                    "rcopia_patient_system_name, rcopia_secret_key, rcopia_ans1, rcopia_ans2, rcopia_practice_name, " & _
                    " rcopia_app, mu_from_dt, mu_to_dt, lab_results_path, images_path FROM MU_setup"
        results = dbHelper.ExecuteReader(gDBConnection1, CommandType.Text, cmdString)
        ' Only the first row is read, and every column lookup below assumes that Read returned
        ' True, so MU_setup is expected to hold a row.
        results.Read()

        ' gRcopiaUserID keeps any value it already had, and the table value is used only when it
        ' is empty; every other global in this block is overwritten on each call.
        If gRcopiaUserID = "" Then gRcopiaUserID = sNullToEmpty(results("rcopia_user_id"))
        gRcopiaPracticeUserName = sNullToEmpty(results("rcopia_practice_user_name"))
        gRcopiaPortalSystemName = sNullToEmpty(results("rcopia_portal_system_name"))
        gRcopiaPatientSystemName = sNullToEmpty(results("rcopia_patient_system_name"))
        gRcopiaUserExternalID = sNullToEmpty(results("rcopia_user_external_id"))
        gRcopiaSecretKey = sNullToEmpty(results("rcopia_secret_key"))
        gRcopiaANS1 = sNullToEmpty(results("rcopia_ans1"))
        gRcopiaANS2 = sNullToEmpty(results("rcopia_ans2"))
        gRcopiaPracticeName = sNullToEmpty(results("rcopia_practice_name"))
        gRcopiaApp = sNullToEmpty(results("rcopia_app"))
        ' gComputerName comes from the local machine rather than from MU_setup, and is refreshed
        ' each time this method runs.
        gComputerName = Environment.MachineName
        gMeaningfulUseFromDt = dtNullToEmpty(results("mu_from_dt"))
        gMeaningfulUseToDt = dtNullToEmpty(results("mu_to_dt"))
        gLabResultsPath = sNullToEmpty(results("lab_results_path"))
        gImagesPendingPath = sNullToEmpty(results("images_path"))

        'set rcopia flag
        If gRcopiaPortalSystemName <> "" Then
            gDrFirstEnabled = True
        End If
        results.Close()

        'one-time query to set gCodesDatabaseAvailable
        cmdString = "select name from master.dbo.sysdatabases where name = 'codes'"
        ' Any returned row sets gCodesDatabaseAvailable to True. Nothing here sets it to False, so
        ' when no 'codes' database exists the global keeps its earlier value.
        results = dbHelper.ExecuteReader(gDBConnection1, CommandType.Text, cmdString)
        If results.Read() Then
            gCodesDatabaseAvailable = True
        End If
        results.Close()

        Try
            ' gApplicationExeDirectory is joined directly to the file name, so it must already end
            ' with a path separator. If the bitmap cannot be created, a message is shown and
            ' gInfoIcon is not assigned by this call.
            gInfoIcon = New Bitmap(gApplicationExeDirectory & "infoicon.png")
        Catch
            System.Windows.Forms.MessageBox.Show("infoicon.png was not found.")
        End Try


    End Sub
    ''' <summary>
    ''' Reads the system_settings row into many globals. Most flags follow one of three rules: any
    ''' non-empty text means True; only exact 'Y' means True; or 'Y' sets True and any other value
    ''' leaves the global untouched. Configured picture paths are decoded into Image globals, a
    ''' second query reads two kiosk flags, and arrow images are loaded from the startup folder.
    ''' </summary>
    Public Sub InitSystemSettings()


        Dim results As SqlDataReader
        Dim cmdString As String
        Dim FS As System.IO.FileStream
        Dim E As Exception


        ' The select list is built in pieces that each end with a space or comma, so the joined
        ' text stays valid. Every column named here must match a results lookup below, because a
        ' lookup by an unknown name throws.
        cmdString = "select overall_health, overall_pain, show_notes_phrase, enable_eclipse, "
        cmdString += "eclipse_dde_patient, display_patient_summary, picture_1_path, "
        cmdString += "picture_2_path, picture_3_path, picture_4_path, picture_5_path, use_unc_paths, system_path, complaint_copy_level, soap_order, check_for_updates, "
        cmdString += "enable_ezbis, ezbis_auto_load,version2_only,copy_image_data, external_exam_wf_id, external_soap_wf_id, rom_type_default, start_sublux_on_soap, backup_location, "
        cmdString += "enable_medisoft, enable_linkrunner, display_images_on_summary, enable_canadian_settings, medical_assist_into_closing,program_usage_counter, "
        cmdString += "enable_listings_on_treatment, auto_highlight_sublux_on_treatment, enable_inphase, current_patients_sort_default, incomplete_notes_sort_default, ask_if_notes_complete,"
        cmdString += "launch_checkin_assignments, enable_pmp, hide_ssn, diagnosis_category_id, charges_category_id, erase_screen_allowed, use_joint_dysfunction, enable_generic, enable_scenarios, "
        cmdString += "enable_patient_scanning, scanning_open_to,scanning_prefix,scanning_suffix, enable_prior_subluxation,enable_eclipse_message_id, ask_exam_type, enable_dual_treatment_areas, "
        cmdString += "dual_areas_break_at_spine, dual_areas_break_at_extrem, dual_areas_break_at_other,no_copy_subjective_comments,no_copy_objective_comments,no_copy_assessment_comments, "
        cmdString += "no_copy_plan_comments, no_copy_treatment_comments, no_copy_custom_screen1, no_copy_custom_screen2, no_copy_custom_screen3, no_copy_today_treatments, "
        cmdString += "default_treatment_image_lat, treatment_lat_image_path, nick_name_rule, image_import_path, display_sublux_on_summary, display_notes_instead_of_image, auto_check_out, "
        cmdString += "treatment_sort_order, show_external_patient_no, auto_load_external_images,home_button_launch_current_patients, enable_genius, current_patients_name_display_rule, current_patients_name_display_rule_inc, "
        cmdString += "eclipse_single_client, no_copy_today_treatment_log, enable_visit_surfing, range_no_print_exam_dates, enable_automatic_logoff,automatic_logoff_seconds, ask_soap_type, "
        cmdString += "subluxations_full_length, subluxations_font_size, hide_phone, rom_cmb_default, default_pen_color, default_pen_width, use_classic_single_patient, hide_soap_opening_sentence, "
        cmdString += "subluxations_show_selected_first, assigned_provider_treating_provider, accident_collision_label, logged_on_provider_treating_provider, tab_interface_close_box_at_end, "
        cmdString += "substitute_import_path, enable_ortho_config, default_highlighter_color, remember_last_search, plan_sort_order, sort_custom_complaints, post_procedure_signing, encryption_cleanup, "
        cmdString += "show_ndc_rxnorm_codes, show_address_in_office, enable_onset_in_diagnosis, enable_spellchecking, no_copy_plan_goals, Override_Kiosk_Signing_Visit_Dt, add_TodaysTreatments_OnTop, not_copy_charges "
        cmdString += " from system_settings"

        '//Grab the system settings
        results = dbHelper.ExecuteReader(gDBConnection1, CommandType.Text, cmdString)

        ' Only the first row is used, and the column lookups below need Read to have returned
        ' True, so system_settings must contain a row.
        results.Read()

        ' VB treats an empty string as equal to Nothing, so this test is True only for empty text.
        ' Any non-empty value, even 'N', sets gDisplayOverallHealth to True.
        If sNullToEmpty(results("overall_health")) = Nothing Then
            gDisplayOverallHealth = False
        Else
            gDisplayOverallHealth = True
        End If

        If sNullToEmpty(results("overall_pain")) = Nothing Then
            gDisplayOverallPain = False
        Else
            gDisplayOverallPain = True
        End If

        If sNullToEmpty(results("show_notes_phrase")) = Nothing Then
            gDisplayPhrasesOnDoubleClick = False
        Else
            ' show_notes_phrase: empty or 'Notes' gives False, and any other text, such as
            ' 'Phrases', gives True.
            If sNullToEmpty(results("show_notes_phrase")) = "Notes" Then
                gDisplayPhrasesOnDoubleClick = False
            Else
                gDisplayPhrasesOnDoubleClick = True
            End If
        End If


        ' Each flag in this group is read on its own, so enable_eclipse_message_id or
        ' eclipse_single_client can be on while enable_eclipse is empty.
        If sNullToEmpty(results("enable_eclipse")) = Nothing Then
            gEclipseEnabled = False
        Else
            gEclipseEnabled = True
        End If

        If sNullToEmpty(results("enable_eclipse_message_id")) = Nothing Then
            gUseEclipseMessageId = False
        Else
            gUseEclipseMessageId = True
        End If

        If sNullToEmpty(results("eclipse_single_client")) = Nothing Then
            gEclipseSingleClientCharges = False
        Else
            gEclipseSingleClientCharges = True
        End If



        If sNullToEmpty(results("eclipse_dde_patient")) = Nothing Then
            gEclipsePatientListen = False
        Else
            gEclipsePatientListen = True
        End If

        If sNullToEmpty(results("display_patient_summary")) = Nothing Then
            gDisplayPatientSummary = False
        Else
            gDisplayPatientSummary = True
        End If

        If sNullToEmpty(results("use_unc_paths")) = Nothing Then
            gUseUNCPaths = False
        Else
            gUseUNCPaths = True
        End If

        ' Unlike the flags above, spellchecking treats 'N' as off: empty or 'N' gives False, and
        ' 'Y' or any other text gives True.
        If sNullToEmpty(results("enable_spellchecking")) = Nothing Or sNullToEmpty(results("enable_spellchecking")) = "N" Then
            gEnableSpellchecking = False
        Else
            gEnableSpellchecking = True
        End If


        ' complaint_copy_level is copied as text with no default value and no check.
        gComplaintCopyLevel = sNullToEmpty(results("complaint_copy_level"))


        'the first picture
        If sNullToEmpty(results("picture_1_path")) <> Nothing And sNullToEmpty(results("picture_1_path")) <> "" Then
            If System.IO.File.Exists(sNullToEmpty(results("picture_1_path"))) = True Then
                Try
                    ' The stream is opened read-only with the constructor's default sharing, so
                    ' other processes can read the file at the same time.
                    FS = New System.IO.FileStream(sNullToEmpty(results("picture_1_path")), IO.FileMode.Open, IO.FileAccess.Read)
                    gImage1 = System.Drawing.Image.FromStream(FS)
                    FS.Close()
                Catch E
                End Try
            Else
                MessageBox.Show("The file you have indicated to use for Image 1 does not exist.  Please check your settings within Administration.")
            End If
        End If

        'the second picture
        If sNullToEmpty(results("picture_2_path")) <> Nothing And sNullToEmpty(results("picture_2_path")) <> "" Then
            If System.IO.File.Exists(sNullToEmpty(results("picture_2_path"))) = True Then
                Try
                    FS = New System.IO.FileStream(sNullToEmpty(results("picture_2_path")), IO.FileMode.Open, IO.FileAccess.Read)
                    gImage2 = System.Drawing.Image.FromStream(FS)
                    FS.Close()
                Catch E
                End Try
            Else
                MessageBox.Show("The file you have indicated to use for Image 2 does not exist.  Please check your settings within Administration.")
            End If
        End If

        'the third picture
        If sNullToEmpty(results("picture_3_path")) <> Nothing And sNullToEmpty(results("picture_3_path")) <> "" Then
            If System.IO.File.Exists(sNullToEmpty(results("picture_3_path"))) = True Then
                Try
                    FS = New System.IO.FileStream(sNullToEmpty(results("picture_3_path")), IO.FileMode.Open, IO.FileAccess.Read)
                    gImage3 = System.Drawing.Image.FromStream(FS)
                    FS.Close()
                Catch E
                End Try
            Else
                MessageBox.Show("The file you have indicated to use for Image 3 does not exist.  Please check your settings within Administration.")
            End If
        End If

        'the fourth picture
        If sNullToEmpty(results("picture_4_path")) <> Nothing And sNullToEmpty(results("picture_4_path")) <> "" Then
            If System.IO.File.Exists(sNullToEmpty(results("picture_4_path"))) = True Then
                Try
                    FS = New System.IO.FileStream(sNullToEmpty(results("picture_4_path")), IO.FileMode.Open, IO.FileAccess.Read)
                    gImage4 = System.Drawing.Image.FromStream(FS)
                    FS.Close()
                Catch E
                End Try
            Else
                MessageBox.Show("The file you have indicated to use for Image 4 does not exist.  Please check your settings within Administration.")
            End If
        End If

        'the fifth picture
        If sNullToEmpty(results("picture_5_path")) <> Nothing And sNullToEmpty(results("picture_5_path")) <> "" Then
            If System.IO.File.Exists(sNullToEmpty(results("picture_5_path"))) = True Then
                Try
                    FS = New System.IO.FileStream(sNullToEmpty(results("picture_5_path")), IO.FileMode.Open, IO.FileAccess.Read)
                    gImage5 = System.Drawing.Image.FromStream(FS)
                    FS.Close()
                Catch E
                End Try
            Else
                MessageBox.Show("The file you have indicated to use for Image 5 does not exist.  Please check your settings within Administration.")
            End If
        End If

        '//Set the application directory
        If sNullToEmpty(results("system_path")) <> Nothing And sNullToEmpty(results("system_path")) <> "" Then
            gApplicationDirectory = sNullToEmpty(results("system_path"))
            If gApplicationDirectory.EndsWith("\") = False Then
                gApplicationDirectory += "\"
            End If
        End If


        gSOAPOrderBy = sNullToEmpty(results("soap_order"))

        ' An empty soap_order falls back to 'desc'; any other text, such as 'asc', is kept as
        ' given without checks.
        If gSOAPOrderBy = Nothing Or gSOAPOrderBy = "" Then gSOAPOrderBy = "desc"

        gCheckForUpdates = sNullToEmpty(results("check_for_updates"))

        'ezbis settings
        If sNullToEmpty(results("enable_ezbis")) = "" Then
            gEzbisEnabled = False
        Else
            gEzbisEnabled = True
        End If

        If sNullToEmpty(results("ezbis_auto_load")) = "" Then
            gEzbisAutoLoad = False
        Else
            gEzbisAutoLoad = True
        End If


        ' version2_only can only turn gVersion2Only on: 'Y' after trimming sets it, and any other
        ' value leaves it as it was before this call.
        If sNullToEmpty(results("version2_only")).Trim = "Y" Then gVersion2Only = True

        ' Unlike version2_only, this flag is set both ways. Trim lets padded text such as 'Y  '
        ' count as 'Y'.
        If sNullToEmpty(results("copy_image_data")).Trim = "Y" Then
            gCopyImageData = True
        Else
            gCopyImageData = False
        End If

        gExternalExamWfId = intNullToEmpty(results("external_exam_wf_id"))
        gExternalSoapWfId = intNullToEmpty(results("external_soap_wf_id"))

        gRomTypeDefault = sNullToEmpty(results("rom_type_default"))

        gBackupLocation = sNullToEmpty(results("backup_location"))

        If sNullToEmpty(results("start_sublux_on_soap")).Trim = "Y" Then
            gStartSubluxOnSOAP = True
        Else
            gStartSubluxOnSOAP = False
        End If

        If sNullToEmpty(results("enable_medisoft")) = "" Then
            gMediSoftEnabled = False
        Else
            gMediSoftEnabled = True
        End If

        If sNullToEmpty(results("enable_linkrunner")) = "" Then
            gLinkRunnerEnabled = False
        Else
            gLinkRunnerEnabled = True
        End If

        If sNullToEmpty(results("display_images_on_summary")) = "" Then
            gDisplayImagesOnSummary = False
        Else
            gDisplayImagesOnSummary = True
        End If

        If sNullToEmpty(results("enable_canadian_settings")) = "" Then
            gEnableCanadianSettings = False
        Else
            gEnableCanadianSettings = True
        End If

        If sNullToEmpty(results("medical_assist_into_closing")) = "" Then
            gMedicalAssistIntoClosing = False
        Else
            gMedicalAssistIntoClosing = True
        End If

        If sNullToEmpty(results("enable_listings_on_treatment")) = "" Then
            gEnableListingsOnTreatment = False
        Else
            gEnableListingsOnTreatment = True
        End If

        If sNullToEmpty(results("auto_highlight_sublux_on_treatment")) = "" Then
            gAutoHighlightSubluxOnTreatment = False
        Else
            gAutoHighlightSubluxOnTreatment = True
        End If

        If sNullToEmpty(results("enable_inphase")) = "" Then
            gInPhaseEnabled = False
        Else
            gInPhaseEnabled = True
        End If

        gProgramUsageCounter = intNullToEmpty(results("program_usage_counter"))

        gCurrentPatientsSortDefault = sNullToEmpty(results("current_patients_sort_default"))

        gIncompleteNotesSortDefault = sNullToEmpty(results("incomplete_notes_sort_default"))

        gAskIfNotesComplete = sNullToEmpty(results("ask_if_notes_complete"))

        ' Only an exact, untrimmed 'Y' sets gLaunchCheckinAssignments. Nothing here sets it to
        ' False, so any other value leaves it unchanged.
        If sNullToEmpty(results("launch_checkin_assignments")) = "Y" Then gLaunchCheckinAssignments = True


        If sNullToEmpty(results("enable_pmp")) = "" Then
            gPMPEnabled = False
        Else
            gPMPEnabled = True
        End If

        If sNullToEmpty(results("hide_ssn")) = "" Then
            gHideSSN = False
        Else
            gHideSSN = True
        End If

        If sNullToEmpty(results("erase_screen_allowed")) = "" Then
            gEraseScreenAllowed = False
        Else
            gEraseScreenAllowed = True
        End If


        If sNullToEmpty(results("use_joint_dysfunction")) = "" Then
            gUseJointDysfunction = False
        Else
            gUseJointDysfunction = True
        End If

        If sNullToEmpty(results("enable_generic")) = "" Then
            gGenericImportEnabled = False
        Else
            gGenericImportEnabled = True
        End If

        gDefaultDiagnosisCategoryId = intNullToEmpty(results("diagnosis_category_id"))

        gDefaultChargesCategoryId = intNullToEmpty(results("charges_category_id"))

        If sNullToEmpty(results("enable_scenarios")) = "" Then
            gEnabledScenarios = False
        Else
            gEnabledScenarios = True
        End If

        If sNullToEmpty(results("enable_patient_scanning")) = "" Then
            gEnabledPatientScanning = False
        Else
            gEnabledPatientScanning = True
        End If


        gScanningOpenTo = sNullToEmpty(results("scanning_open_to"))

        gScanningPrefix = sNullToEmpty(results("scanning_prefix"))

        gScanningSuffix = sNullToEmpty(results("scanning_suffix"))

        If sNullToEmpty(results("enable_prior_subluxation")) = "" Then
            gEnablePriorSubluxation = False
        Else
            gEnablePriorSubluxation = True
        End If

        If sNullToEmpty(results("ask_exam_type")) = "" Then
            gAskExamType = False
        Else
            gAskExamType = True
        End If

        If sNullToEmpty(results("ask_soap_type")) = "" Then
            gAskSOAPType = False
        Else
            gAskSOAPType = True
        End If

        If sNullToEmpty(results("enable_dual_treatment_areas")) = "" Then
            gDualTreatmentAreas = False
        Else
            gDualTreatmentAreas = True
        End If

        ' The three dual-area break values are read as integers whether or not dual treatment
        ' areas are enabled.
        gDualTreatSpineBreakAt = intNullToEmpty(results("dual_areas_break_at_spine"))

        gDualTreatExtremBreakAt = intNullToEmpty(results("dual_areas_break_at_extrem"))

        gDualTreatOtherBreakAt = intNullToEmpty(results("dual_areas_break_at_other"))

        ' SetTrueFalse returns True for any non-empty text, so 'N' in a no_copy column still turns
        ' that no-copy flag on; only empty or NULL gives False.
        gNoCopySubjectiveComments = SetTrueFalse(sNullToEmpty(results("no_copy_subjective_comments")))

        gNoCopyObjectiveComments = SetTrueFalse(sNullToEmpty(results("no_copy_objective_comments")))

        gNoCopyAssessmentComments = SetTrueFalse(sNullToEmpty(results("no_copy_assessment_comments")))

        gNoCopyPlanComments = SetTrueFalse(sNullToEmpty(results("no_copy_plan_comments")))

        gNoCopyPlanGoals = SetTrueFalse(sNullToEmpty(results("no_copy_plan_goals")))

        gNoCopyTreatmentComments = SetTrueFalse(sNullToEmpty(results("no_copy_treatment_comments")))

        gNoCopyCustomScreen1 = SetTrueFalse(sNullToEmpty(results("no_copy_custom_screen1")))

        gNoCopyCustomScreen2 = SetTrueFalse(sNullToEmpty(results("no_copy_custom_screen2")))

        gNoCopyCustomScreen3 = SetTrueFalse(sNullToEmpty(results("no_copy_custom_screen3")))

        gNoCopyTodayTreatments = SetTrueFalse(sNullToEmpty(results("no_copy_today_treatments")))

        gOverrideKioskSigningVisitDt = SetTrueFalse(sNullToEmpty(results("Override_Kiosk_Signing_Visit_Dt")))

        gShowTodaysTeatmentsOnTop = SetTrueFalse(sNullToEmpty(results("add_TodaysTreatments_OnTop")))

        gNotCopyCharges = SetTrueFalse(sNullToEmpty(results("not_copy_charges")))

        gDefaultTreatmentImageLat = SetTrueFalse(sNullToEmpty(results("default_treatment_image_lat")))

        'the lat's picture
        If sNullToEmpty(results("treatment_lat_image_path")) <> Nothing And sNullToEmpty(results("treatment_lat_image_path")) <> "" Then
            If System.IO.File.Exists(sNullToEmpty(results("treatment_lat_image_path"))) = True Then
                Try
                    FS = New System.IO.FileStream(sNullToEmpty(results("treatment_lat_image_path")), IO.FileMode.Open, IO.FileAccess.Read)
                    gTreatmentLatImage = System.Drawing.Image.FromStream(FS)
                    FS.Close()
                Catch E
                End Try
            Else
                MessageBox.Show("The file you have indicated to use for Image 5 does not exist.  Please check your settings within Administration.")
            End If
        End If

        gNickNameRule = sNullToEmpty(results("nick_name_rule"))

        gExistingImagesPath = sNullToEmpty(results("image_import_path"))

        If sNullToEmpty(results("display_sublux_on_summary")) = "" Then
            gDisplaySubluxOnSummary = False
        Else
            gDisplaySubluxOnSummary = True
        End If

        If sNullToEmpty(results("display_notes_instead_of_image")) = "" Then
            gDisplayMyNotesInsteadOfImage = False
        Else
            gDisplayMyNotesInsteadOfImage = True
        End If

        If sNullToEmpty(results("auto_check_out")) = "" Then
            gAutoCheckOut = False
        Else
            gAutoCheckOut = True
        End If

        gTreatmentSortOrder = sNullToEmpty(results("treatment_sort_order"))

        If sNullToEmpty(results("show_external_patient_no")) = "" Then
            gShowExernalPatientNo = False
        Else
            gShowExernalPatientNo = True
        End If

        If sNullToEmpty(results("auto_load_external_images")) = "" Then
            gAutoLoadExternalImages = False
        Else
            gAutoLoadExternalImages = True
        End If

        If sNullToEmpty(results("home_button_launch_current_patients")) = "" Then
            gHomeButtonLaunchCurrentPatients = False
        Else
            gHomeButtonLaunchCurrentPatients = True
        End If

        If sNullToEmpty(results("enable_genius")) = "" Then
            gGeniusImportEnabled = False
        Else
            gGeniusImportEnabled = True
        End If

        gCurrentPatientsNameDisplayRule = sNullToEmpty(results("current_patients_name_display_rule"))
        gCurrentPatientsNameDisplayRuleInc = sNullToEmpty(results("current_patients_name_display_rule_inc"))
        gNoCopyTodayTreatmentLog = SetTrueFalse(sNullToEmpty(results("no_copy_today_treatment_log")))

        If sNullToEmpty(results("enable_visit_surfing")) = "" Then
            gEnableVisitSurfing = False
        Else
            gEnableVisitSurfing = True
        End If

        If sNullToEmpty(results("range_no_print_exam_dates")) = "" Then
            gSOAPRangeNoPrintExamDates = False
        Else
            gSOAPRangeNoPrintExamDates = True
        End If

        If sNullToEmpty(results("enable_automatic_logoff")) = "" Then
            gEnableAutomaticLogoff = False
        Else
            gEnableAutomaticLogoff = True
        End If

        ' automatic_logoff_seconds is loaded even when enable_automatic_logoff is empty.
        gAutomaticLogoffSeconds = intNullToEmpty(results("automatic_logoff_seconds"))

        If sNullToEmpty(results("subluxations_full_length")) = "" Then
            gDisplaySubluxFullLength = False
        Else
            gDisplaySubluxFullLength = True
        End If

        gDisplaySubluxFontSize = sNullToEmpty(results("subluxations_font_size"))

        If sNullToEmpty(results("hide_phone")) = "" Then
            gHidePhone = False
        Else
            gHidePhone = True
        End If

        ' Many flags from here use the 'Y' rule: only an exact 'Y' means True, so 'y', 'Yes' or 'Y
        ' ' give False.
        If sNullToEmpty(results("rom_cmb_default")) = "Y" Then
            gRomCmbDefault = True
        Else
            gRomCmbDefault = False
        End If

        If sNullToEmpty(results("use_classic_single_patient")) = "Y" Then
            ' A "Y" in use_classic_single_patient clears gEnableMultiPatientInterface; any other
            ' value sets it.
            gEnableMultiPatientInterface = False
        Else
            gEnableMultiPatientInterface = True
        End If

        gDefaultPenWidth = decNullToZero(results("default_pen_width"))

        gDefaultPenColor = sNullToEmpty(results("default_pen_color"))

        gDefaultHighlighter = sNullToEmpty(results("default_highlighter_color"))

        If sNullToEmpty(results("hide_soap_opening_sentence")) = "Y" Then
            gHideSOAPOpeningSentance = True
        Else
            gHideSOAPOpeningSentance = False
        End If

        If sNullToEmpty(results("subluxations_show_selected_first")) = "Y" Then
            gSubluxShowSelectedFirst = True
        Else
            gSubluxShowSelectedFirst = False
        End If

        If sNullToEmpty(results("assigned_provider_treating_provider")) = "Y" Then
            gMakeAssignedProviderTreatingProvider = True
        Else
            gMakeAssignedProviderTreatingProvider = False
        End If

        gAccidentCollisionLabel = sNullToEmpty(results("accident_collision_label"))

        ' Examples: NULL or empty gives 'accident', and 'Collision' gives 'collision', because the
        ' lower-casing runs after the default is applied.
        If gAccidentCollisionLabel = "" Then gAccidentCollisionLabel = "accident"

        gAccidentCollisionLabel = gAccidentCollisionLabel.ToLower

        If sNullToEmpty(results("logged_on_provider_treating_provider")) = "Y" Then
            gMakeLoggedOnProviderTreatingProvider = True
        Else
            gMakeLoggedOnProviderTreatingProvider = False
        End If

        If sNullToEmpty(results("tab_interface_close_box_at_end")) = "Y" Then
            gTabInterfaceCloseBoxAtEnd = True
        Else
            gTabInterfaceCloseBoxAtEnd = False
        End If

        ' gFileSubstitutorEnabled depends only on whether substitute_import_path has text; the
        ' path itself is not stored by this method.
        If sNullToEmpty(results("substitute_import_path")) <> "" Then
            gFileSubstitutorEnabled = True
        Else
            gFileSubstitutorEnabled = False
        End If

        ' enable_ortho_config is trimmed before the test, so padded 'Y' counts; the neighbouring
        ' 'Y' checks are not trimmed.
        If sNullToEmpty(results("enable_ortho_config")).Trim = "Y" Then
            gOrthoCustomScreenEnabled = True
        Else
            gOrthoCustomScreenEnabled = False
        End If

        If sNullToEmpty(results("remember_last_search")) = "Y" Then
            gRememberLastSearch = True
        Else
            gRememberLastSearch = False
        End If

        gPlanSortOrder = sNullToEmpty(results("plan_sort_order"))
        If sNullToEmpty(results("sort_custom_complaints")) = "Y" Then
            gSortCustomComplaints = True
        Else
            gSortCustomComplaints = False
        End If

        ' These five flags are one-way: 'Y' sets True and any other value leaves the global as it
        ' was. InitWorkflow reads gEnablePostProcedureSigning later, so this line decides whether
        ' screen 84 is loaded.
        If sNullToEmpty(results("post_procedure_signing")) = "Y" Then gEnablePostProcedureSigning = True

        If sNullToEmpty(results("encryption_cleanup")) = "Y" Then gEncryptionCleanUpEnabled = True

        If sNullToEmpty(results("show_ndc_rxnorm_codes")) = "Y" Then gShowNDCRxNormCodes = True

        If sNullToEmpty(results("show_address_in_office")) = "Y" Then gShowAddressInOfficeDropdown = True

        If sNullToEmpty(results("enable_onset_in_diagnosis")) = "Y" Then gDiagnosisOnsetEnabled = True

        results.Close()

        cmdString = "select signature_pad_available, enable_language_select "
        cmdString += " from kiosk_settings"

        '//Grab the kiosk settings
        results = dbHelper.ExecuteReader(gDBConnection1, CommandType.Text, cmdString)

        ' Here the result of Read is tested, so an empty kiosk_settings table leaves both kiosk
        ' flags unchanged. Both flags are one-way and are set only on 'Y'.
        If results.Read() Then
            If sNullToEmpty(results("signature_pad_available")).Trim = "Y" Then gSignaturePadAvailable = True
            If sNullToEmpty(results("enable_language_select")) = "Y" Then gEnableKioskLanguageSelect = True
        End If
        results.Close()

        'images for updown
        If System.IO.File.Exists(Application.StartupPath & "\roundup2.jpg") Then
            ' The up and down arrow images come from the startup folder. A missing file is skipped
            ' without a message, unlike the configured pictures.
            Try
                FS = New System.IO.FileStream(Application.StartupPath & "\roundup2.jpg", IO.FileMode.Open, IO.FileAccess.Read)
                gImageUp = System.Drawing.Image.FromStream(FS)
                FS.Close()
            Catch E
            End Try
        End If

        If System.IO.File.Exists(Application.StartupPath & "\rounddown2.jpg") Then
            Try
                FS = New System.IO.FileStream(Application.StartupPath & "\rounddown2.jpg", IO.FileMode.Open, IO.FileAccess.Read)
                gImageDown = System.Drawing.Image.FromStream(FS)
                FS.Close()
            Catch E
            End Try
        End If

    End Sub
    ''' <summary>
    ''' Calls BuildVisitCopySql once per visit-related table and stores each result in its matching
    ''' gSQL_ global. The strings passed must be the table names as BuildVisitCopySql expects them;
    ''' for example, 'visits2' feeds gSQL_visit2 and 'visits_scenario' feeds
    ''' gSQL_visit_scenario_verion.
    ''' </summary>
    Public Sub LoadVisitCopySql()
        gSQL_visit = BuildVisitCopySql("visits")
        gSQL_phy_exam_neuro = BuildVisitCopySql("phy_exam_neuro")
        gSQL_phy_exam_ortho = BuildVisitCopySql("phy_exam_ortho")
        gSQL_phy_exam_rom = BuildVisitCopySql("phy_exam_rom")
        gSQL_phy_exam_vital_men_post = BuildVisitCopySql("phy_exam_vital_men_post")
        gSQL_phys_exam_charges = BuildVisitCopySql("phys_exam_charges")
        gSQL_phys_exam_diagnosis = BuildVisitCopySql("phys_exam_diagnosis")
        gSQL_phys_exam_ortho_II = BuildVisitCopySql("phys_exam_ortho_II")
        gSQL_phys_exam_pictures = BuildVisitCopySql("phys_exam_pictures")
        gSQL_phys_exam_treatments = BuildVisitCopySql("phys_exam_treatments")
        gSQL_soap = BuildVisitCopySql("soap")
        gSQL_soap2 = BuildVisitCopySql("soap2")
        gSQL_phys_exam_foot = BuildVisitCopySql("phys_exam_foot")
        gSQL_phys_exam_daily_treatments = BuildVisitCopySql("phys_exam_daily_treatments")
        gSQL_phys_exam_daily_treatments_detail = BuildVisitCopySql("phys_exam_daily_treatments_detail")
        gSQL_daily_living = BuildVisitCopySql("daily_living")
        gSQL_phys_exam_systems_review = BuildVisitCopySql("phys_exam_systems_review")
        gSQL_phys_exam_subluxation = BuildVisitCopySql("phys_exam_subluxation")
        gSQL_phys_exam_additional_notes = BuildVisitCopySql("phys_exam_additional_notes")
        gSQL_phys_exam_xray = BuildVisitCopySql("phys_exam_xray")
        gSQL_phys_exam_custom = BuildVisitCopySql("phys_exam_custom")
        gSQL_visit2 = BuildVisitCopySql("visits2")
        gSQL_visits_large_text = BuildVisitCopySql("visits_large_text")
        gSQL_visit_scenario_verion = BuildVisitCopySql("visits_scenario")
        gSQL_phys_exam_daily_treatments_log = BuildVisitCopySql("phys_exam_daily_treatments_log")
        gSQL_visit_screens = BuildVisitCopySql("visit_screens")
        gSQL_phys_exam_red_yellow_flags = BuildVisitCopySql("phys_exam_red_yellow_flags")
    End Sub
    ''' <summary>
    ''' Sends one T-SQL batch that copies every row of daily_living_text2 into daily_living_text,
    ''' but only when daily_living_text2 exists in sysobjects and daily_living_text has no row with
    ''' dla_id 15. Once that row exists, running the batch again copies nothing.
    ''' </summary>
    Private Sub TempCopyDailyLiving()
        Dim cmdString As String

        cmdString = "if exists (select * from sysobjects where name = 'daily_living_text2')"
        cmdString += " begin "
        cmdString += " if not exists (select * from daily_living_text where dla_id = 15) "
        cmdString += " begin "
        ' insert with select * matches columns by position, so both tables need the same column
        ' count, order and compatible types.
        cmdString += " insert into daily_living_text select * from daily_living_text2 "
        cmdString += " End "
        cmdString += " End "

        Try
            dbHelper.ExecuteNonQuery(gDBConnection1, CommandType.Text, cmdString)
        Catch ex As Exception

            ' The full exception text, stack trace included, is shown in a message box, and the
            ' method then returns normally.
            MessageBox.Show(ex.ToString)

        End Try
    End Sub
    ''' <summary>
    ''' Loads the welcome, final, left header and right header images named in kiosk_settings into
    ''' the gKiosk image globals. It applies the same rules as the system pictures: the path must be
    ''' non-empty, a missing file shows a message, and a decode failure is skipped.
    ''' </summary>
    Private Sub InitKioskSettings()
        Dim cmdString As String
        Dim results As SqlDataReader
        Dim FS As System.IO.FileStream
        Dim E As Exception

        cmdString = "select welcome_image_path, final_image_path, header_image_left_path, header_image_right_path, "
        cmdString += "capture_medical_history, capture_mva_details, mva_outcome_default, worker_outcome_default, outcome_default, "
        cmdString += " signature_pad_available, enable_language_select "
        cmdString += " from kiosk_settings"

        '//Grab the kiosk settings
        results = dbHelper.ExecuteReader(gDBConnection1, CommandType.Text, cmdString)
        ' The path lookups below need Read to have returned True, so kiosk_settings must contain a
        ' row when kiosk mode is on.
        results.Read()


        'the first picture
        If sNullToEmpty(results("welcome_image_path")) <> Nothing And sNullToEmpty(results("welcome_image_path")) <> "" Then
            If System.IO.File.Exists(sNullToEmpty(results("welcome_image_path"))) = True Then
                Try
                    FS = New System.IO.FileStream(sNullToEmpty(results("welcome_image_path")), IO.FileMode.Open, IO.FileAccess.Read)
                    gKioskWelcomeImage = System.Drawing.Image.FromStream(FS)
                    FS.Close()
                Catch E
                End Try
            Else
                MessageBox.Show("The file you have indicated to use for the kiosk welcome screen does not exist.  Please check your settings within Administration.")
            End If
        End If

        If sNullToEmpty(results("final_image_path")) <> Nothing And sNullToEmpty(results("final_image_path")) <> "" Then
            If System.IO.File.Exists(sNullToEmpty(results("final_image_path"))) = True Then
                Try
                    FS = New System.IO.FileStream(sNullToEmpty(results("final_image_path")), IO.FileMode.Open, IO.FileAccess.Read)
                    gKioskFinalImage = System.Drawing.Image.FromStream(FS)
                    FS.Close()
                Catch E
                End Try
            Else
                MessageBox.Show("The file you have indicated to use for the kiosk welcome screen does not exist.  Please check your settings within Administration.")
            End If
        End If

        'files for header image left
        If sNullToEmpty(results("header_image_left_path")) <> Nothing And sNullToEmpty(results("header_image_left_path")) <> "" Then
            If System.IO.File.Exists(sNullToEmpty(results("header_image_left_path"))) = True Then
                Try
                    FS = New System.IO.FileStream(sNullToEmpty(results("header_image_left_path")), IO.FileMode.Open, IO.FileAccess.Read)
                    gKioskHeaderImageLeft = System.Drawing.Image.FromStream(FS)
                    FS.Close()
                Catch E
                End Try
            Else
                MessageBox.Show("The file you have indicated to use for the kiosk welcome screen does not exist.  Please check your settings within Administration.")
            End If
        End If

        'files for header image right
        If sNullToEmpty(results("header_image_right_path")) <> Nothing And sNullToEmpty(results("header_image_right_path")) <> "" Then
            If System.IO.File.Exists(sNullToEmpty(results("header_image_right_path"))) = True Then
                Try
                    FS = New System.IO.FileStream(sNullToEmpty(results("header_image_right_path")), IO.FileMode.Open, IO.FileAccess.Read)
                    gKioskHeaderImageRight = System.Drawing.Image.FromStream(FS)
                    FS.Close()
                Catch E
                End Try
            Else
                MessageBox.Show("The file you have indicated to use for the kiosk welcome screen does not exist.  Please check your settings within Administration.")
            End If
        End If

        results.Close()


    End Sub
    ''' <summary>
    ''' Maps text to a flag by presence only: "" and Nothing both give False, and any other text,
    ''' including 'N' or 'False', gives True.
    ''' </summary>
    Private Function SetTrueFalse(ByVal Value As String) As Boolean
        If Value = "" Then
            Return False
        Else
            Return True
        End If
    End Function
    ''' <summary>
    ''' Scans every report_settings row. Any row with 'Y' sets gShowReceiptOnPayment, and nothing
    ''' sets it to False, so later rows cannot turn it off and an empty table leaves it unchanged.
    ''' </summary>
    Private Sub IntitReportSettings()
        Dim cmdString As String
        Dim results As SqlDataReader

        cmdString = "select show_receipt_on_payment from report_settings "

        results = dbHelper.ExecuteReader(gDBConnection1, CommandType.Text, cmdString)


        While results.Read()

            ' results(0) is the only selected column, show_receipt_on_payment.
            If sNullToEmpty(results(0)) = "Y" Then gShowReceiptOnPayment = True
        End While

        results.Close()


    End Sub
    ''' <summary>
    ''' Each scheduler_settings row overwrites gAutoCreateAppointments, so with several rows the
    ''' last one read decides; with no rows the global keeps its earlier value.
    ''' </summary>
    Private Sub InitSchedulerSettings()
        Dim cmdString As String
        Dim results As SqlDataReader

        cmdString = "select auto_create_appointments from scheduler_settings "

        results = dbHelper.ExecuteReader(gDBConnection1, CommandType.Text, cmdString)


        While results.Read()

            If sNullToEmpty(results("auto_create_appointments")) = "Y" Then
                gAutoCreateAppointments = True
            Else
                gAutoCreateAppointments = False
            End If

        End While

        results.Close()

    End Sub

    ''' <summary>
    ''' Reads the two charge flags from the scheduler_settings row whose scheduler_id is 1; 'Y'
    ''' means True and any other value means False. If that row is missing, the loop never runs and
    ''' both globals keep their earlier values.
    ''' </summary>
    Public Sub XChargeInit()
        Dim cmdString As String
        Dim results As SqlDataReader

        cmdString = "SELECT xc_enabled, xc_enable_sig FROM scheduler_settings WHERE scheduler_id = 1"
        results = dbHelper.ExecuteReader(gDBConnection1, CommandType.Text, cmdString)

        While results.Read()

            If sNullToEmpty(results("xc_enabled")) = "Y" Then
                gXChargeEnabled = True
            Else
                gXChargeEnabled = False
            End If

            If sNullToEmpty(results("xc_enable_sig")) = "Y" Then
                gXChargeSignature = True
            Else
                gXChargeSignature = False
            End If

        End While

        results.Close()
    End Sub

    ''' <summary>
    ''' Writes the custom_dictionary words into custom.dct in the startup folder, sorted and one per
    ''' line, replacing the file on every run. For example, rows 'beta' and 'alpha' give 'alpha'
    ''' CRLF 'beta' CRLF, and an empty table gives an empty file.
    ''' </summary>
    Private Sub InitDictionary()
        Dim cmdString As String
        Dim results As SqlDataReader
        Dim str As String = ""

        '//init the custom dictionary
        cmdString = "SELECT word FROM custom_dictionary ORDER BY word "
        results = dbHelper.ExecuteReader(gDBConnection1, CommandType.Text, cmdString)
        While results.Read()
            str += sNullToEmpty(results("word")) + vbNewLine
        End While
        results.Close()
        ' The startup folder must be writable; WriteAllText throws otherwise, and no handler here
        ' catches the exception.
        IO.File.WriteAllText(Application.StartupPath + "\custom.dct", str)
    End Sub

End Class
