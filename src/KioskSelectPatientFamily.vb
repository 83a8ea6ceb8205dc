' Shows a list of patients in a grid and lets the user toggle which of them to check in. The
' constructor adds one row per patient, holding the id, the full name, the case id found by
' GetCaseId, and the first and last names. LoadComplete preselects the row for the given patient,
' and clicks then switch rows between the "Selected" and "Normal" styles. On save, each row whose
' style is "Selected" is appended to four shared global lists, and the dialog closes with OK or
' Cancel.
Imports Melralin.Solutions.swdbhelper
Imports Melralin.Solutions.globals
Imports Melralin.Solutions.globals.swglobals
Imports C1.Win.C1FlexGrid

Public Class KioskSelectPatientFamily
    Inherits Melralin.Solutions.swfrmBase.swfrmBase
    Private count As Integer
    Private _row As C1.Win.C1FlexGrid.Row
    Private bLoadComplete As Boolean
    Private selectedIcon As Bitmap
    Private normalIcon As Bitmap
    Private CurrentPatientId As Integer
    Private CaseErrors As Boolean
    Private CaseErrorsString As String
    Private CaseId As Integer

    Private Delegate Sub FormCloseEventHandler()

    Public Sub New(ByVal PatientIds As ArrayList, ByVal FirstNames As ArrayList, ByVal LastNames As ArrayList, ByVal LanguageId As Integer, ByVal pnPatientId As Integer)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        CurrentPatientId = pnPatientId

        fgNames.Styles.Add("Selected")
        fgNames.Styles("Selected").BackColor = Color.PaleGreen
        fgNames.Styles.EmptyArea.BackColor = Color.White

        ' Deletes every row except the last, so exactly one row stays at index 0; added data rows
        ' start at index 1, row 0 is hidden below, and every loop over rows skips index 0.
        fgNames.Rows.RemoveRange(0, fgNames.Rows.Count - 1)

        ' count is a field that starts at 0, and the three lists are read by the same index, so
        ' FirstNames and LastNames need at least as many items as PatientIds.
        Do While count < PatientIds.Count

            'get patient case id
            CaseId = GetCaseId(PatientIds(count))

            'add row to the grid
            _row = fgNames.Rows.Add
            _row.Style = fgNames.Styles("Normal")
            _row(0) = PatientIds(count)
            _row(2) = FirstNames(count) + " " + LastNames(count)
            ' A value of -1 means the case lookup failed; pbSave_Click reports such selected rows
            ' instead of closing with OK.
            _row(3) = CaseId
            _row(4) = FirstNames(count)
            _row(5) = LastNames(count)
            _row.Height = 70
            _row.Grid.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None

            count += 1

        Loop

        fgNames.Rows(0).Visible = False

        If LanguageId > 1 Then
            UpdateControlTranslations(Me, LanguageId)

            Dim colTitle As String = swglobals.GetControlLanguageTranslation(LanguageId, 241)
            fgNames.Cols("clmName").Caption = colTitle
        End If


    End Sub



    Public Overrides Function LoadComplete(ByVal bnew As Boolean) As Boolean

        swglobals.GetImagesForInfoIcon(fgNames, My.Resources.cancel_48x48)

        For Each _row As C1.Win.C1FlexGrid.Row In fgNames.Rows
            If _row.Index = 0 Then
                Continue For
            End If

            ' A pnPatientId of 0 preselects nothing unless a row's id is 0.
            If _row(0) = CurrentPatientId Then
                _row.Style = fgNames.Styles("Selected")
                fgNames.SetCellImage(_row.Index, 1, My.Resources.ok_48x48)
            End If
        Next

        bLoadComplete = True
    End Function


    Private Sub pbSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbSave.Click

        For Each _row As C1.Win.C1FlexGrid.Row In fgNames.Rows
            'skip the first row
            If _row.Index = 0 Then
                Continue For
            End If

            ' The row style is the only record of selection, so the name comparison decides which
            ' rows are saved.
            If Not _row.Style Is Nothing Then
                If _row.Style.Name = "Selected" Then

                    'add the patient info to global collections
                    swglobals.gFamilyCheckInPatientIds.Add(CInt(_row(0)))
                    swglobals.gFamilyCheckInPatientCaseIds.Add(CInt(_row(3)))
                    swglobals.gFamilyCheckInPatientFirstNames.Add(_row(4))
                    swglobals.gFamilyCheckInPatientLastNames.Add(_row(5))

                    'if a case id is -1 then there was an error with the patient's case - tell the person to see receptionist
                    If CInt(_row(3)) = -1 Then
                        ' Example: if "Ann Lee" is selected and has case -1, the text becomes a
                        ' line break followed by "Ann Lee".
                        CaseErrorsString = CaseErrorsString + vbCrLf + _row(4) + " " + _row(5)

                    End If

                End If
            End If
        Next

        ' This counts the whole global list, so entries added before this click also count.
        If swglobals.gFamilyCheckInPatientIds.Count = 0 Then
            Dim Yes As Boolean = MessageBox.Show("No patients have been selected. Are you sure you wish to continue and start over?", "Check In Validation", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.Yes
            If Yes Then
                Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
                Me.Close()
            Else
                Exit Sub
            End If

        ElseIf CaseErrorsString <> "" Then
            MessageBox.Show("Please see the receptionist for the following accounts: " + CaseErrorsString, "Check In Validation")

            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.Close()

        Else
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            pbSave.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()

        End If
    End Sub


    Private Sub fgNames_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgNames.Click
        'determine whether or not to highlight the row
        If fgNames.MouseRow > 0 Then

            If fgNames.Rows(fgNames.Row).Style.Name <> "Selected" Then
                fgNames.Rows(fgNames.Row).Style = fgNames.Styles("Selected")
                fgNames.SetCellImage(fgNames.Row, 1, My.Resources.ok_48x48)

            Else
                fgNames.Rows(fgNames.Row).Style = fgNames.Styles("Normal")
                fgNames.SetCellImage(fgNames.Row, 1, My.Resources.cancel_48x48)

            End If
        End If
    End Sub

    Private Function GetCaseId(ByVal PatientId As Integer) As Integer
        Dim KioskCaseId As Integer = 0
        Dim reader As SqlClient.SqlDataReader
        Dim sSQL As String

        ' A case with a null status counts as active here and in both queries below.
        sSQL = " select count(*) from cases where patient_id = " + PatientId.ToString + " and (status is null or status = 'Active')"
        reader = dbHelper.ExecuteReader(gDBConnection1, CommandType.Text, sSQL)
        Dim CaseCount As Integer
        If reader.Read Then
            CaseCount = intNullToEmpty(reader(0))
        End If
        reader.Close()

        'if there is no case error, for now
        If CaseCount = 0 Then
            CaseErrors = True
            Return -1
        ElseIf CaseCount > 1 Then
            'we found more than 1 active case for this patient, now choose the case with Kiosk = 'Y'
            Dim retCaseId As Integer = 0
            sSQL = " select case_id from cases where patient_id = " + PatientId.ToString + " and kiosk_case = 'Y' and (status is null or status = 'Active')"
            reader = dbHelper.ExecuteReader(gDBConnection1, CommandType.Text, sSQL)
            If reader.Read Then
                retCaseId = intNullToEmpty(reader(0))
            End If
            reader.Close()
            If retCaseId = 0 Then
                Return -1
            Else
                Return retCaseId
            End If
        Else
            sSQL = " select case_id from cases where patient_id = " + PatientId.ToString + " and (status is null or status = 'Active')"
            reader = dbHelper.ExecuteReader(gDBConnection1, CommandType.Text, sSQL)
            ' With exactly one active case the loop runs once. A null case_id leaves 0, which
            ' becomes -1.
            Do While reader.Read
                KioskCaseId = intNullToEmpty(reader("case_id"))
            Loop

            reader.Close()

            'if there is no case error, for now
            If KioskCaseId = 0 Then
                Return -1
            Else
                Return KioskCaseId
            End If
        End If

    End Function


End Class

''' <summary>
''' The family screen as KioskWelcome's choice of one patient: nothing preselected, the lists of
''' chosen patients start empty, and on OK the first patient chosen goes to gTempInteger1.
''' </summary>
Public Class KioskSelectPatient
    Inherits KioskSelectPatientFamily

    Public Sub New(ByVal PatientIds As ArrayList, ByVal FirstNames As ArrayList, ByVal LastNames As ArrayList, ByVal LanguageId As Integer)
        MyBase.New(PatientIds, FirstNames, LastNames, LanguageId, 0)
        ' These run after the base constructor, which does not touch the lists, so only this
        ' dialog's choices end up in them.
        swglobals.gFamilyCheckInPatientIds.Clear()
        swglobals.gFamilyCheckInPatientCaseIds.Clear()
        swglobals.gFamilyCheckInPatientFirstNames.Clear()
        swglobals.gFamilyCheckInPatientLastNames.Clear()
    End Sub

    Protected Overrides Sub OnFormClosed(ByVal e As FormClosedEventArgs)
        ' OK is set only when at least one row was selected and no selected row had case -1, so
        ' index 0 exists. It holds the first selected patient in grid order, not in click order.
        If Me.DialogResult = DialogResult.OK Then swglobals.gTempInteger1 = swglobals.gFamilyCheckInPatientIds(0)
        MyBase.OnFormClosed(e)
    End Sub
End Class
