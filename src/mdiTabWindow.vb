' Keeps a separate set of per-patient working state for each page of a docking tab control, and
' swaps that state in and out of the shared swglobals fields as the user moves between tabs. Each
' tab page's Tag holds a structPatientEnvironmentVariables snapshot. SelectedIndexChanging writes
' the current globals into the tab being left, and SelectedIndexChanged copies the newly selected
' tab's snapshot back into the globals, the header labels and the workflow control references.
' When a tab closes, the tab left selected is restored the same way, or the patient globals are
' cleared if no tab remains, and the two events tell listeners whether to reset or hide the
' meaningful use boxes.
Imports melralin.solutions.globals

Public Class mdiTabWindow
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Size of the MDI client, captured once at construction; later resizes of the client do not
    ''' update these fields.
    ''' </summary>
    Dim _mdiHeight As Integer
    Dim _mdiWidth As Integer

    ''' <summary>
    ''' Raised after a tab's state is restored, passing that patient's date-of-birth flag so
    ''' listeners can reset the boxes.
    ''' </summary>
    Event ResetMeaninfulUseBoxes(ByVal bPatientHasDOB As Boolean)
    ''' <summary>
    ''' Raised only when a tab closes and no tab remains selected, so no patient is current.
    ''' </summary>
    Event HideMeaningfulUSeBoxes()

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        _mdiHeight = swglobals.gMdiClientWindowHandle.Height
        _mdiWidth = swglobals.gMdiClientWindowHandle.Width

        ' swglobals.gMdiClientWindowHandle must already refer to the MDI client before this form
        ' is built, because its size is read in the constructor. The form is made 4 pixels smaller
        ' each way than the client, so an 800 by 600 client gives a 796 by 596 form.
        Me.Height = _mdiHeight - 4
        Me.Width = _mdiWidth - 4

    End Sub

    Private Sub mdiTabWindow_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Publishes the tab control and this form through swglobals so code elsewhere can reach
        ' them; they stay unset until this Load handler runs.
        swglobals.gMdiMainTab = Me.mdiMainTab
        swglobals.gMdiTabWindow = Me

        ' When the flag is off, the close box position set in the designer stays as it is.
        If swglobals.gTabInterfaceCloseBoxAtEnd Then
            Me.mdiMainTab.CloseBox = C1.Win.C1Command.CloseBoxPositionEnum.Default
        End If

        ' With the multi-patient interface off, the tab strip is hidden so the user cannot switch
        ' tabs, though the handlers below still run when the selection changes in code.
        If Not swglobals.gEnableMultiPatientInterface Then
            mdiMainTab.ShowTabs = False
        End If
    End Sub

    Private Sub mdiMainTab_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles mdiMainTab.SelectedIndexChanged
        ' Runs after SelectedIndexChanging has saved the outgoing tab, so the Tag read here is the
        ' incoming tab's last saved snapshot. If nothing is selected, the globals are left
        ' untouched.
        Dim tab As C1.Win.C1Command.C1DockingTab = CType(sender, C1.Win.C1Command.C1DockingTab)
        If Not tab.SelectedTab Is Nothing Then
            ' Every tab page's Tag must hold a structPatientEnvironmentVariables; a Tag of any
            ' other type makes this cast throw.
            Dim entryVars As swglobals.structPatientEnvironmentVariables = CType(tab.SelectedTab.Tag, swglobals.structPatientEnvironmentVariables)

            ' Every field is copied, including patient identity, which SelectedIndexChanging never
            ' writes back, so those values stay as they were when the tab's snapshot was first
            ' stored.
            swglobals.gnCurrentPatientId = entryVars.gnCurrentPatientId
            swglobals.gnCurrentVisitId = entryVars.gnCurrentVisitId
            swglobals.gnCurrentCaseId = entryVars.gnCurrentCaseId
            swglobals.gnCurrentProviderId = entryVars.gnCurrentProviderId
            swglobals.gCurrentVisitDate = entryVars.gCurrentVisitDate
            swglobals.gnCurrentPatientName = entryVars.gnCurrentPatientName
            swglobals.gCurrentPatientFirstName = entryVars.gCurrentPatientFirstName
            swglobals.gCurrentPatientLastName = entryVars.gCurrentPatientLastName
            swglobals.gCurrentPatientTitle = entryVars.gCurrentPatientTitle
            swglobals.gCurrentPatientSex = entryVars.gCurrentPatientSex
            swglobals.gbPatientHasDateOfBirth = entryVars.gbPatientHasDateOfBirth
            swglobals.gLastControl = entryVars.gLastControl
            swglobals.gNotesMiscKey = entryVars.gNotesMiscKey
            swglobals.gNotesScreenId = entryVars.gNotesScreenId
            swglobals.gNotesMiscCode = entryVars.gNotesMiscCode
            swglobals.gWorxPhraseScreenPartId = entryVars.gWorxPhraseScreenPartId
            swglobals.gWorxPhraseSender = entryVars.gWorxPhraseSender
            swglobals.gLastCopyVisitId = entryVars.gLastCopyVisitId

            swglobals.gTempString1 = entryVars.gTempString1
            swglobals.gTempString2 = entryVars.gTempString2
            swglobals.gTempString3 = entryVars.gTempString3
            swglobals.gTempInteger1 = entryVars.gTempInteger1
            swglobals.gTempInteger2 = entryVars.gTempInteger2
            swglobals.gTempInteger3 = entryVars.gTempInteger3

            ' Header label texts come only from the snapshot; the same shared labels serve all
            ' tabs and are just retitled.
            swglobals.glblCurrentPatientText.Text = entryVars.lblCurrentPatientText
            swglobals.glblNoVisitsText.Text = entryVars.lblNoVisitsText
            swglobals.glblLastVisitText.Text = entryVars.lblLastVisitText
            swglobals.glblExternalNoText.Text = entryVars.lblExternalNoText

            ' The globals are pointed at the workflow panels, combo box and buttons stored for the
            ' selected tab, so workflow code acts on that tab's controls.
            swglobals.gWfPnlMain = entryVars.gWfPnlMain
            swglobals.gWfPnlPrevNext = entryVars.gWfPnlPrevNext
            swglobals.gWfPnlNavigation = entryVars.gWfPnlNavigation
            swglobals.gWfSplitter1 = entryVars.gWfSplitter1
            swglobals.gWfPnlTitle = entryVars.gWfPnlTitle

            swglobals.gCmbWorkflows = entryVars.gCmbWorkflows
            swglobals.gBtnWfNext = entryVars.gBtnWfNext
            swglobals.gBtnWfPrev = entryVars.gBtnWfPrev

            ' Raised last so listeners see the fully restored globals.
            RaiseEvent ResetMeaninfulUseBoxes(swglobals.gbPatientHasDateOfBirth)
        End If
    End Sub

    Private Sub mdiMainTab_SelectedIndexChanging(ByVal sender As Object, ByVal e As C1.Win.C1Command.SelectedIndexChangingEventArgs) Handles mdiMainTab.SelectedIndexChanging
        ' Still sees the tab being left, because the selection has not moved yet.
        If Not CType(sender, C1.Win.C1Command.C1DockingTab).SelectedTab Is Nothing Then
            Dim entryVars As swglobals.structPatientEnvironmentVariables = CType(CType(sender, C1.Win.C1Command.C1DockingTab).SelectedTab.Tag(), swglobals.structPatientEnvironmentVariables)

            ' Only fields that can change while working in a tab are saved: visit, case, visit
            ' date, notes and phrase context, temp values and workflow controls. Patient id,
            ' provider, names, title, sex, the date-of-birth flag and label texts are not written
            ' back.
            entryVars.gnCurrentVisitId = swglobals.gnCurrentVisitId
            entryVars.gnCurrentCaseId = swglobals.gnCurrentCaseId
            entryVars.gCurrentVisitDate = swglobals.gCurrentVisitDate
            entryVars.gLastControl = swglobals.gLastControl
            entryVars.gNotesMiscKey = swglobals.gNotesMiscKey
            entryVars.gNotesScreenId = swglobals.gNotesScreenId
            entryVars.gNotesMiscCode = swglobals.gNotesMiscCode
            entryVars.gWorxPhraseScreenPartId = swglobals.gWorxPhraseScreenPartId
            entryVars.gWorxPhraseSender = swglobals.gWorxPhraseSender
            entryVars.gLastCopyVisitId = swglobals.gLastCopyVisitId

            entryVars.gTempString1 = swglobals.gTempString1
            entryVars.gTempString2 = swglobals.gTempString2
            entryVars.gTempString3 = swglobals.gTempString3
            entryVars.gTempInteger1 = swglobals.gTempInteger1
            entryVars.gTempInteger2 = swglobals.gTempInteger2
            entryVars.gTempInteger3 = swglobals.gTempInteger3


            entryVars.gWfPnlMain = swglobals.gWfPnlMain
            entryVars.gWfPnlPrevNext = swglobals.gWfPnlPrevNext
            entryVars.gWfPnlNavigation = swglobals.gWfPnlNavigation
            entryVars.gWfSplitter1 = swglobals.gWfSplitter1
            entryVars.gWfPnlTitle = swglobals.gWfPnlTitle

            entryVars.gCmbWorkflows = swglobals.gCmbWorkflows
            entryVars.gBtnWfNext = swglobals.gBtnWfNext
            entryVars.gBtnWfPrev = swglobals.gBtnWfPrev

            ' Assigning entryVars back to Tag is what keeps the saved state on the tab; the next
            ' SelectedIndexChanged for this tab reads it from here.
            CType(sender, C1.Win.C1Command.C1DockingTab).SelectedTab.Tag = entryVars
        End If
    End Sub

    Private Sub mdiMainTab_TabPageClosed(ByVal sender As Object, ByVal e As C1.Win.C1Command.TabPageEventArgs) Handles mdiMainTab.TabPageClosed
        ' After a close, the control's selection is whichever tab remains selected, and its
        ' snapshot is restored as in SelectedIndexChanged; the closed tab's state is not saved
        ' anywhere.
        If Not Me.mdiMainTab.SelectedTab Is Nothing Then
            Dim entryVars As swglobals.structPatientEnvironmentVariables = CType(Me.mdiMainTab.SelectedTab.Tag(), swglobals.structPatientEnvironmentVariables)

            swglobals.gnCurrentPatientId = entryVars.gnCurrentPatientId
            swglobals.gnCurrentVisitId = entryVars.gnCurrentVisitId
            swglobals.gnCurrentCaseId = entryVars.gnCurrentCaseId
            swglobals.gnCurrentProviderId = entryVars.gnCurrentProviderId
            swglobals.gCurrentVisitDate = entryVars.gCurrentVisitDate
            swglobals.gnCurrentPatientName = entryVars.gnCurrentPatientName
            swglobals.gCurrentPatientFirstName = entryVars.gCurrentPatientFirstName
            swglobals.gCurrentPatientLastName = entryVars.gCurrentPatientLastName
            swglobals.gCurrentPatientTitle = entryVars.gCurrentPatientTitle
            swglobals.gCurrentPatientSex = entryVars.gCurrentPatientSex
            swglobals.gbPatientHasDateOfBirth = entryVars.gbPatientHasDateOfBirth
            swglobals.gLastControl = entryVars.gLastControl
            swglobals.gNotesMiscKey = entryVars.gNotesMiscKey
            swglobals.gNotesScreenId = entryVars.gNotesScreenId
            swglobals.gNotesMiscCode = entryVars.gNotesMiscCode
            swglobals.gWorxPhraseScreenPartId = entryVars.gWorxPhraseScreenPartId
            swglobals.gWorxPhraseSender = entryVars.gWorxPhraseSender
            swglobals.gLastCopyVisitId = entryVars.gLastCopyVisitId

            swglobals.gTempString1 = entryVars.gTempString1
            swglobals.gTempString2 = entryVars.gTempString2
            swglobals.gTempString3 = entryVars.gTempString3
            swglobals.gTempInteger1 = entryVars.gTempInteger1
            swglobals.gTempInteger2 = entryVars.gTempInteger2
            swglobals.gTempInteger3 = entryVars.gTempInteger3

            swglobals.glblCurrentPatientText.Text = entryVars.lblCurrentPatientText
            swglobals.glblNoVisitsText.Text = entryVars.lblNoVisitsText
            swglobals.glblLastVisitText.Text = entryVars.lblLastVisitText
            swglobals.glblExternalNoText.Text = entryVars.lblExternalNoText

            swglobals.gWfPnlMain = entryVars.gWfPnlMain
            swglobals.gWfPnlPrevNext = entryVars.gWfPnlPrevNext
            swglobals.gWfPnlNavigation = entryVars.gWfPnlNavigation
            swglobals.gWfSplitter1 = entryVars.gWfSplitter1
            swglobals.gWfPnlTitle = entryVars.gWfPnlTitle

            swglobals.gCmbWorkflows = entryVars.gCmbWorkflows
            swglobals.gBtnWfNext = entryVars.gBtnWfNext
            swglobals.gBtnWfPrev = entryVars.gBtnWfPrev

            RaiseEvent ResetMeaninfulUseBoxes(swglobals.gbPatientHasDateOfBirth)
        Else
            ' No tab remains, so patient, visit and case ids become 0 and the header labels are
            ' blanked, while provider, visit date, names, notes and workflow globals keep their
            ' last values.
            swglobals.gnCurrentPatientId = 0
            swglobals.gnCurrentVisitId = 0
            swglobals.gnCurrentCaseId = 0
            swglobals.glblCurrentPatientText.Text = ""
            swglobals.glblNoVisitsText.Text = ""
            swglobals.glblLastVisitText.Text = ""
            swglobals.glblExternalNoText.Text = ""
            ' Tells listeners to hide the boxes, since no patient is current.
            RaiseEvent HideMeaningfulUSeBoxes()
        End If
    End Sub
End Class
