Imports System.Data.SqlClient

Namespace Global.Melralin.Solutions.globals

    ''' <summary>
    ''' The program's globals: settings loaded at start, the open patient's state and the shared
    ''' connections. Functions are in swglobalsFunctions.vb and swglobalsTime.vb.
    ''' </summary>
    Partial Public Module swglobals

        ' The open patient's state, kept in each mdiTabWindow tab's Tag.
        Public Structure structPatientEnvironmentVariables
            ''' <summary>
            ''' These names repeat module fields of swglobals (gnCurrentPatientId, gBtnWfNext and
            ''' others), but they are separate storage: setting one does not change the other. As a
            ''' structure boxed in a Tag, reading it yields a copy, so a changed copy lasts only
            ''' once it is assigned back to the Tag.
            ''' </summary>
            Public gbPatientHasDateOfBirth As Boolean
            ''' <summary>
            ''' Copying the structure copies these control references, not the controls, so every
            ''' copy points to the same buttons, combo box, panels and splitter.
            ''' </summary>
            Public gBtnWfNext, gBtnWfPrev As Button
            Public gCmbWorkflows As ComboBox
            Public gCurrentPatientFirstName, gCurrentPatientLastName, gCurrentPatientSex As String
            Public gCurrentPatientTitle, gnCurrentPatientName, gNotesMiscCode, gTempString1 As String
            Public gTempString2, gTempString3, lblCurrentPatientText, lblExternalNoText As String
            Public lblLastVisitText, lblNoVisitsText As String
            ''' <summary>
            ''' This is Date.MinValue until set, the same value dtNullToEmpty returns for a null or
            ''' empty database value, so MinValue stands for no date either way.
            ''' </summary>
            Public gCurrentVisitDate As Date
            Public gLastControl As Control
            ''' <summary>
            ''' Ids default to 0. GetKey returns max(column) + 1, so for an empty table or one with
            ''' only positive keys it never produces 0.
            ''' </summary>
            Public gLastCopyVisitId, gnCurrentCaseId, gnCurrentPatientId, gnCurrentProviderId As Integer
            Public gnCurrentVisitId, gNotesMiscKey, gNotesScreenId, gTempInteger1, gTempInteger2 As Integer
            Public gTempInteger3, gWorxPhraseScreenPartId As Integer
            Public gWfPnlMain, gWfPnlNavigation, gWfPnlPrevNext, gWfPnlTitle As Panel
            Public gWfSplitter1 As Splitter
            Public gWorxPhraseSender As Object
        End Structure

        ''' <summary>
        ''' Holds one string per kiosk text. GetInstructionTranslationItem returns the item for a
        ''' language, or the first one loaded when that language has none, or a new item whose
        ''' strings are all Nothing when none are loaded.
        ''' </summary>
        Public Structure InstructionsTranslationItem
            Public MedHistInstructions, MVAInstructions, OswestryInstructions, NeckDisabilityInstructions As String
            Public RolandInstructions, PainDisabilityInstructions, DLAInstructions, WelcomeMessageNew As String
            Public WelcomeMessageExisting, FinalMessage, SignatureMessage, WelcomeMessageKioskMain As String
        End Structure

        ''' <summary>
        ''' This is used two ways: in gInstructionsTranslationsArray only LanguageId and
        ''' KioskInstructions are read, and in a control's TranslationArray only LanguageId,
        ''' TranslationString and EnglishString are read.
        ''' </summary>
        Public Structure TranslationItemStruct
            Public LanguageId As Integer
            Public TranslationString, EnglishString As String
            Public KioskInstructions As InstructionsTranslationItem
        End Structure

        ' One control (or image option type) with its TranslationItemStruct per language.
        Public Structure TranslationControlItemStruct
            Public ControlId As Integer
            ''' <summary>
            ''' Entries are TranslationItemStruct, and an item whose array is Nothing is skipped.
            ''' For entries {language 2, "Hola", "Hello"} and {language 3, "", "Hello"}, language 2
            ''' gives "Hola", while language 3 and any unlisted language fall back to the first
            ''' non-empty EnglishString, "Hello".
            ''' </summary>
            Public TranslationArray As ArrayList
        End Structure

        Public dsWorkFlow As New DataSet
        Public dsSubjectiveOptions As New DataSet
        ' combo_boxes and static_combo_values rows, read by GetComboBoxData.
        Public dsComboBoxes As New DataSet
        ' daily_living_text, when the database has it.
        Public dsDailyLiving As New DataSet
        ' Indexed by the position of the case type in combo 4 (Summary).
        Public gCaseImages As Image()
        Public gWorxPhrase As WorxPhrase
        ' What TimeOfDay was last set to, less the machine's time of day.
        Public gTimeOfDayOffset As TimeSpan
        ' The logged-in employee's colour scheme, painted by DrawGradientFromPaint.
        Public gGradientStartColor As Color = Color.White
        Public gGradientEndColor As Color = Color.LightSteelBlue

        ''' <summary>
        ''' Module fields exist once for the whole process. Until set, Booleans are False, Integers
        ''' 0, Dates Date.MinValue and Strings Nothing. VB's = and &lt;&gt; treat Nothing as equal
        ''' to "", so tests such as mapping &lt;&gt; "" treat both the same.
        ''' </summary>
        Public gAddOutcomeToSignInOnly, gAllowNewComplaints, gAskExamType, gAskNewComplaints As Boolean
        Public gAskSOAPType, gAutoCheckOut, gAutoCreateAppointments, gAutoHighlightSubluxOnTreatment As Boolean
        Public gAutoLoadExternalImages, gbAdmin, gbEnableVersion2, gbLicensed, gbPatientHasDateOfBirth As Boolean
        Public gCaptureDoing, gCaptureFrequency, gCaptureIntensity, gCaptureSeverity As Boolean
        Public gCaptureSubjective, gCertified, gCodesDatabaseAvailable, gCopyImageData As Boolean
        Public gDefaultTreatmentImageLat, gDiagnosisOnsetEnabled, gDisplayImagesOnSummary As Boolean
        Public gDisplayMiddleName, gDisplayMyNotesInsteadOfImage, gDisplayOverallHealth As Boolean
        Public gDisplayOverallPain, gDisplayPatientSummary, gDisplayPhrasesOnDoubleClick As Boolean
        Public gDisplaySubluxFullLength, gDisplaySubluxOnSummary, gDrFirstEnabled, gDualTreatmentAreas As Boolean
        Public gEclipseEnabled, gEclipsePatientListen, gEclipseSingleClientCharges As Boolean
        Public gEnableAutomaticLogoff, gEnableCanadianSettings, gEnabledPatientScanning As Boolean
        Public gEnabledScenarios, gEnableKioskLanguageSelect, gEnableListingsOnTreatment As Boolean
        Public gEnableMultiPatientInterface, gEnablePostProcedureSigning, gEnablePriorSubluxation As Boolean
        Public gEnableSpellchecking, gEnableVisitSurfing, gEncryptionCleanUpEnabled As Boolean
        Public gEnterNumbersUsingSubstituter, gEraseScreenAllowed, gExportCheckinFile As Boolean
        Public gExportFilesToExternalSystem, gEzbisAutoLoad, gEzbisEnabled, gFastFinalScreen As Boolean
        Public gFileSubstitutorEnabled, gForceComplaint, gForceSubjective, gGenericImportEnabled As Boolean
        Public gGeniusImportEnabled, gHideNoProblems, gHidePhone, gHideSOAPOpeningSentance, gHideSSN As Boolean
        Public gHideTreatmentImageAP, gHideTreatmentImageLat, gHomeButtonLaunchCurrentPatients As Boolean
        Public gICD10Enabled, gInPhaseEnabled, gKioskFormSigning, gLaunchCheckinAssignments As Boolean
        Public gLicenseExpired, gLinkRunnerEnabled, gLocalInstall As Boolean
        Public gMakeAssignedProviderTreatingProvider, gMakeLoggedOnProviderTreatingProvider As Boolean
        Public gMedicalAssistIntoClosing, gMedicalEnabled, gMediSoftEnabled, gNoCopyAssessmentComments As Boolean
        Public gNoCopyCustomScreen1, gNoCopyCustomScreen2, gNoCopyCustomScreen3 As Boolean
        Public gNoCopyObjectiveComments, gNoCopyPlanComments, gNoCopyPlanGoals As Boolean
        Public gNoCopySubjectiveComments, gNoCopyTodayTreatmentLog, gNoCopyTodayTreatments As Boolean
        Public gNoCopyTreatmentComments, gNotCopyCharges, gOrthoCustomScreenEnabled As Boolean
        Public gOverrideKioskSigningVisitDt, gPMPEnabled, gPMPVersion, gProcessingCheckIn As Boolean
        Public gRememberLastSearch, gRomCmbDefault, gRunAsKiosk, gRunningQuixote, gSchedulerEnabled As Boolean
        Public gSecurityAllowNewVisit, gShowAddressInOfficeDropdown, gShowExernalPatientNo As Boolean
        Public gShowNDCRxNormCodes, gShowReceiptOnPayment, gShowTodaysTeatmentsOnTop As Boolean
        Public gSignaturePadAvailable, gSignInOnly, gSOAPRangeNoPrintExamDates, gSortCustomComplaints As Boolean
        Public gStartSubluxOnSOAP, gSubluxShowSelectedFirst, gTabInterfaceCloseBoxAtEnd As Boolean
        Public gUseEclipseMessageId, gUseJointDysfunction, gUseUNCPaths, gVersion2Only, gXChargeEnabled As Boolean
        Public gXChargeSignature As Boolean
        Public gAutomaticLogoffSeconds, gCurrentProviderFilter, gDefaultChargesCategoryId As Integer
        Public gDefaultDiagnosisCategoryId, gDLACategoryId, gDualTreatExtremBreakAt As Integer
        Public gDualTreatOtherBreakAt, gDualTreatSpineBreakAt, gExternalExamWfId, gExternalSoapWfId As Integer
        Public gFinalScreenSeconds, gKioskDefaultOutcome, gKioskMVAOutcome, gKioskOutcome1 As Integer
        Public gKioskOutcome2, gKioskOutcome3, gKioskWorkOutcome, gLastCopyVisitId, gMainProviderId As Integer
        Public gnCurrentCaseId, gnCurrentPatientId, gnCurrentPatientLanguageId, gnCurrentProviderId As Integer
        ''' <summary>
        ''' AuditInsert writes gnEmployeeId as the employee_id of every audit row, so rows written
        ''' before it is set record 0.
        ''' </summary>
        Public gnCurrentVisitId, gNeckDisabilityCategoryId, gnEmployeeId, gnKioskLastVisitId As Integer
        Public gNotesMiscKey, gNotesScreenId, gnSelectedCaseId, gOswestryCategoryId As Integer
        Public gOutcomesEnabledSoFar, gPainDisabilityCategoryId, gProgramUsageCounter As Integer
        Public gRolandCategoryId, gSystemDebugLevel, gSystemOfficeId, gTempInteger1, gTempInteger2 As Integer
        ''' <summary>
        ''' gTimeOffset is an Integer separate from gTimeOfDayOffset; the TimeOfDay property reads
        ''' and writes only gTimeOfDayOffset.
        ''' </summary>
        Public gTempInteger3, gTimeOffset, gWebServiceProviderId, gWorxPhraseScreenPartId As Integer
        ''' <summary>
        ''' ExportCheckinToExternalSystems joins gApplicationDirectory directly with
        ''' checkin_export.txt, so it needs a trailing separator: D:\cw\ gives
        ''' D:\cw\checkin_export.txt, while D:\cw gives D:\cwcheckin_export.txt.
        ''' </summary>
        Public gAccidentCollisionLabel, gApplicationDirectory, gApplicationExeDirectory As String
        Public gAskIfNotesComplete, gAutoListen, gBackupLocation, gCheckForUpdates, gComplaintCopyLevel As String
        Public gComputerName, gCurrentPatientFirstName, gCurrentPatientLastName, gCurrentPatientSex As String
        Public gCurrentPatientsNameDisplayRule, gCurrentPatientsNameDisplayRuleInc As String
        Public gCurrentPatientsSortDefault, gCurrentPatientTitle, gDefaultHighlighter, gDefaultPenColor As String
        Public gDisplaySubluxFontSize, gDLAInstructions, gExistingImagesPath, gHelpFile As String
        Public gImagesPendingPath, gIncompleteNotesSortDefault, gKioskOutcome1Every, gKioskOutcome2Every As String
        Public gKioskOutcome3Every, gKioskWelcomeMessage, gLabResultsPath, gMedHistInstructions As String
        Public gMVAInstructions, gnCurrentPatientName, gNeckDisabilityInstructions, gNickNameRule As String
        Public gNotesMiscCode, gOswestryInstructions, gPainDisabilityInstructions, gPlanSortOrder As String
        Public gRcopiaANS1, gRcopiaANS2, gRcopiaApp, gRcopiaPatientSystemName, gRcopiaPortalSystemName As String
        Public gRcopiaPracticeName, gRcopiaPracticeUserName, gRcopiaSecretKey, gRcopiaURL As String
        Public gRcopiaUserExternalID, gRcopiaUserID, gRolandInstructions, gRomTypeDefault As String
        ''' <summary>
        ''' ObtainLicenseParts hands gsDBServer back as its server argument, whether or not a
        ''' licence row is found.
        ''' </summary>
        Public gScanningOpenTo, gScanningPrefix, gScanningSuffix, gsDBServer, gSOAPOrderBy As String
        Public gSQL_daily_living, gSQL_phy_exam_neuro, gSQL_phy_exam_ortho, gSQL_phy_exam_rom As String
        Public gSQL_phy_exam_vital_men_post, gSQL_phys_exam_additional_notes, gSQL_phys_exam_charges As String
        Public gSQL_phys_exam_custom, gSQL_phys_exam_daily_treatments As String
        Public gSQL_phys_exam_daily_treatments_detail, gSQL_phys_exam_daily_treatments_log As String
        Public gSQL_phys_exam_diagnosis, gSQL_phys_exam_foot, gSQL_phys_exam_ortho_II As String
        Public gSQL_phys_exam_pictures, gSQL_phys_exam_red_yellow_flags, gSQL_phys_exam_subluxation As String
        Public gSQL_phys_exam_systems_review, gSQL_phys_exam_treatments, gSQL_phys_exam_xray, gSQL_soap As String
        Public gSQL_soap2, gSQL_visit, gSQL_visit2, gSQL_visit_scenario_verion, gSQL_visit_screens As String
        Public gSQL_visits_large_text, gTempString1, gTempString2, gTempString3, gTreatmentSortOrder As String
        Public gUpdateLocation As String
        Public gCurrentVisitDate, gMeaningfulUseFromDt, gMeaningfulUseToDt As Date
        Public gDefaultPenWidth As Decimal
        Public gImage1, gImage2, gImage3, gImage4, gImage5, gImageDown, gImageUp, gKioskFinalImage As Image
        Public gKioskHeaderImageLeft, gKioskHeaderImageRight, gKioskWelcomeImage, gTreatmentLatImage As Image
        Public gInfoIcon As Bitmap
        ''' <summary>
        ''' Every query in swglobalsFunctions and swglobalsTime runs on gDBConnection1. GetKey
        ''' closes its reader before returning, and AuditInsert calls it while building its
        ''' parameters, before its insert runs. This order matters because a SqlConnection without
        ''' multiple active result sets allows only one open reader at a time.
        ''' </summary>
        Public gDBConnection1, gDBConnection2 As SqlConnection
        ''' <summary>
        ''' CenterMdiWindow makes a form a child only when gMdiWindowHandle is set and is an MDI
        ''' container, and it centres the form in gMdiClientWindowHandle only when that is set too;
        ''' otherwise the form is centred on the screen. With a 1000 by 700 client area and a 420 by
        ''' 90 form, the form loads at (290, 305); a form larger than the area is held at 0.
        ''' </summary>
        Public gMdiTabWindow, gMdiWindowHandle As Form
        Public gLastControl, gMdiClientWindowHandle As Control
        Public glblCurrentPatientText, glblExternalNoText, glblLastVisitText, glblNoVisitsText As Label
        Public gBtnWfNext, gBtnWfPrev As Button
        Public gCmbWorkflows As ComboBox
        Public gWfPnlMain, gWfPnlNavigation, gWfPnlPrevNext, gWfPnlTitle As Panel
        Public gWfSplitter1 As Splitter
        Public gMdiStatusBar, gWorxPhraseSender As Object
        Public gMdiMainTab As C1.Win.C1Command.C1DockingTab
        Public gFamilyCheckInPatientCaseIds As New ArrayList
        Public gFamilyCheckInPatientFirstNames As New ArrayList
        Public gFamilyCheckInPatientIds As New ArrayList
        Public gFamilyCheckInPatientLastNames As New ArrayList
        ''' <summary>
        ''' Holds TranslationItemStruct values. GetInstructionTranslationItem converts each entry to
        ''' that type, so an entry of another type makes it throw InvalidCastException. Order
        ''' matters, because the entry at index 0 is the fallback for a language with no entry.
        ''' </summary>
        Public gInstructionsTranslationsArray As New ArrayList
        Public gKioskOutcomeImageAreasId As New ArrayList
        Public gKioskOutcomeNo As New ArrayList
        Public gKioskOutcomeToRun As New ArrayList
        ''' <summary>
        ''' Holds TranslationControlItemStruct values, which are searched from the start on every
        ''' lookup; items are tried in order and the first that gives a non-empty text wins.
        ''' UpdateControlTranslations walks every control and nested control, doing one such search
        ''' for each control with a non-zero ZControlId.
        ''' </summary>
        Public gLanguageTranslationsArray As New ArrayList
        Public gOptionTypeTranslationsArray As New ArrayList

    End Module

End Namespace
