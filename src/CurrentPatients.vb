' This form shows one of two lists in grids: patients checked in now, or visits whose notes are
' incomplete together with missed check-ins. Populate builds the SQL from the provider combo and
' the sort radio buttons, and shared global settings decide how names are formatted. The provider
' filter and sort defaults are read from and written back to those same globals. Picking a row
' sets the global provider and case ids, raises one of two selection events, then hides and closes
' the form. A 15-second timer reloads the checked-in list only while that view is shown.
Imports melralin.solutions.globals.swglobals
Imports melralin.solutions.swdbhelper
Imports System.Data.SqlClient

Public Class CurrentPatients
    Inherits melralin.solutions.swfrmStandard.swfrmStandard

    ''' <summary>
    ''' Raised by btnSelect, whose calls always pass Nothing for the name, True for PatientFromMenu
    ''' and 0 for VisitId; the visit type comes from grid column 8.
    ''' </summary>
    Public Event PatientSelectedWithVisitType(ByVal PatientId As Integer, ByVal PatientName As String, ByVal PatientFromMenu As Boolean, ByVal VisitId As Integer, ByVal VisitTypeId As Integer)
    ''' <summary>
    ''' Raised by pbGoToNote with a visit date: today for a checked-in patient, or the row's date
    ''' for an incomplete note.
    ''' </summary>
    Public Event PatientSelectedGoToVisit(ByVal PatientId As Integer, ByVal PatientName As String, ByVal PatientFromMenu As Boolean, ByVal VisitId As Integer, ByVal VisitDate As Date, ByVal VisitTypeId As Integer)
    ''' <summary>
    ''' True from construction until LoadComplete has applied the saved defaults. Populate and
    ''' cmbProvider_SelectedIndexChanged return early while it is set, so setting controls does not
    ''' run queries or overwrite gCurrentProviderFilter.
    ''' </summary>
    Private _bInitializing As Boolean

    Public Sub New()
        MyBase.New()
        ' Set before InitializeComponent so CheckedChanged events raised while the designer sets
        ' up controls do not reach the database.
        _bInitializing = True
        InitializeComponent()
        ColorCheckedControls = True   '   /// If you do this, you don't need subroutines for each of the radio groups below
        rbCheckedIn.ZCheckedColor = 2
        rbCheckedIn.bInitialized = True
        rbIncompleteNotes.ZCheckedColor = 2
        rbIncompleteNotes.bInitialized = True

        ' Without new-visit permission only the go-to-note path is blocked; Select still raises
        ' its event.
        If Not gSecurityAllowNewVisit Then
            pbGoToNote.Enabled = False
        End If
        Me.cmbProvider.LoadComboBox()

        ' 15000 ms is 15 seconds; the timer is started only by rbCheckedIn_CheckedChanged.
        tUpdateTimer.Interval = 15000

    End Sub

    Public Overrides Function LoadComplete(ByVal bnew As Boolean) As Boolean

        ' A value of zero or less means no saved filter, so the combo is cleared; Populate then
        ' adds no provider clause because the combo text is empty.
        If gCurrentProviderFilter > 0 Then
            Me.cmbProvider.SelectedValue = gCurrentProviderFilter
        Else
            Me.cmbProvider.SelectedIndex = -1
        End If

        ' Any value other than "Time" falls back to sorting by name.
        If gCurrentPatientsSortDefault = "Time" Then
            Me.rbSortTimeIn.Checked = True
        Else
            Me.rbSortPatientName.Checked = True
        End If

        If gIncompleteNotesSortDefault = "Patient" Then
            Me.rbPatName.Checked = True
        ElseIf gIncompleteNotesSortDefault = "Provider" Then
            Me.rbProvider.Checked = True
        Else
            Me.rbVisitDate.Checked = True
        End If

        ' Cleared only after the defaults are in place, so that checking rbCheckedIn next can run
        ' the first Populate and start the timer through its handler.
        _bInitializing = False

        Me.rbCheckedIn.Checked = True
        Me.fgIncompleteNotes.Visible = False
        Me.pnlIncompleteNotes.Visible = False

        Return True

    End Function

    ''' <summary>
    ''' Checked-in grid columns are 0 patient id, 1 name, 2 room, 3 check-in time, 4 provider, 5
    ''' visit type or reason, 6 case id, 7 provider id and 8 visit type id. The incomplete grid
    ''' holds 0 patient id, 1 checked_in_id or visit_id, 2 date, 3 name, 4 provider, 5 visit type, 6
    ''' case id, 7 provider id and 8 visit type id.
    ''' </summary>
    Private Sub Populate()

        Dim sHideMissedAppointments As String = ""
        Dim sFirstName As String = ""
        Dim sLastName As String = ""
        Dim sNickName As String = ""
        Dim sSql As String
        Dim dataReader As SqlDataReader = Nothing
        Dim ndx As Integer
        Dim nPatientId As Integer
        Dim row As C1.Win.C1FlexGrid.Row

        If _bInitializing Then
            Exit Sub
        End If

        Try
            If Me.rbCheckedIn.Checked Then
                ' Captures the selected patient id before the grid is cleared, so a timer refresh
                ' can put the selection back on the same patient. RemoveRange(1, ...) keeps row 0,
                ' the header.
                If Me.fgCurrentPatients.RowSel > -1 Then
                    If Me.fgCurrentPatients.Item(Me.fgCurrentPatients.RowSel, 0) > 0 Then
                        nPatientId = Me.fgCurrentPatients.Item(Me.fgCurrentPatients.RowSel, 0)
                    End If
                End If
                Me.fgCurrentPatients.Rows.RemoveRange(1, Me.fgCurrentPatients.Rows.Count - 1)
                ' The *= operators are SQL Server's old outer-join syntax. A check-in with no
                ' room, provider or visit type still appears, with nulls in those columns.
                sSql = "select a.patient_id, a.last_name, a.first_name, b.create_dt, c.room_code, e.description, d.first_name pfirst_name, d.last_name plast_name, b.case_id, checked_in_id, a.nick_name, visit_reason, b.provider_id, b.visit_type_id, a.middle_initial " & _
                            " from patient a, checked_in b, rooms c, providers d, visit_type e " & _
                             " where a.patient_id = b.patient_id and b.status = 'CheckedIn' and b.room_id *= c.room_id and b.provider_id *= d.provider_id and b.visit_type_id *= e.visit_type_id"
                ' The filter is applied only when the combo shows text, and it uses SelectedValue
                ' as the provider id.
                If Me.cmbProvider.Text <> "" Then
                    sSql = sSql & " and b.provider_id = " & CInt(Me.cmbProvider.SelectedValue).ToString
                End If
                If Me.rbSortPatientName.Checked Then
                    sSql = sSql & " order by 2"         '   /// last_name
                Else
                    sSql = sSql & " order by 4,10"      '   /// create_dt and check_in_id because I want the most recently checked in patients at the bottom of the grid
                End If
                dataReader = dbHelper.ExecuteReader(gDBConnection1, CommandType.Text, sSql)
                While dataReader.Read
                    row = Me.fgCurrentPatients.Rows.Add
                    row(0) = intNullToEmpty(dataReader("patient_id"))
                    sFirstName = sNullToEmpty(dataReader("first_name"))
                    sLastName = sNullToEmpty(dataReader("last_name"))
                    sNickName = sNullToEmpty(dataReader("nick_name"))
                    ' Nickname example: with first name "Jonathan" and nickname "Jon", "Replace"
                    ' gives Jon and "Combine" gives Jonathan "Jon". Any other rule keeps the first
                    ' name.
                    If sNickName <> "" Then
                        If gNickNameRule = "Replace" Then
                            sFirstName = sNickName
                        ElseIf gNickNameRule = "Combine" Then
                            sFirstName = sFirstName & " """ & sNickName & """"
                        End If
                    End If
                    ' With "Jon Smith", FI gives "Jon S." and IL gives "J. Smith"; other values
                    ' keep both names in full.
                    If gCurrentPatientsNameDisplayRule = "FI" Then
                        sLastName = sLastName.Substring(0, 1) & "."
                    ElseIf gCurrentPatientsNameDisplayRule = "IL" Then
                        sFirstName = sFirstName.Substring(0, 1) & "."
                    End If
                    '   /// If the Display Middle Name flag is on, AND there is no Nickname, THEN append the MIDDLE NAME to the First Name
                    If gDisplayMiddleName And sNickName = "" Then
                        If sNullToEmpty(dataReader("middle_initial")) <> "" Then
                            sFirstName = sFirstName & " " & sNullToEmpty(dataReader("middle_initial"))
                        End If
                    End If
                    row(1) = sFirstName & " " & sLastName
                    row(2) = sNullToEmpty(dataReader("room_code"))
                    ' Ordinal 3 is create_dt in the select list, so the check-in time cell stays
                    ' empty when that value is null.
                    If Not dataReader.IsDBNull(3) Then row(3) = dtNullToEmpty(dataReader("create_dt"))
                    ' The provider's first name is prefixed only when present; otherwise the cell
                    ' holds the last name alone, or an empty string.
                    If sNullToEmpty(dataReader("pfirst_name")) <> "" Then
                        row(4) = sNullToEmpty(dataReader("pfirst_name")) & " " & sNullToEmpty(dataReader("plast_name"))
                    Else
                        row(4) = sNullToEmpty(dataReader("plast_name"))
                    End If
                    ' The visit type description takes priority, and the free-text visit_reason is
                    ' used only when no description is available.
                    If sNullToEmpty(dataReader("description")) <> "" Then
                        row(5) = sNullToEmpty(dataReader("description"))
                    Else
                        row(5) = sNullToEmpty(dataReader("visit_reason"))
                    End If
                    row(6) = intNullToEmpty(dataReader("case_id"))
                    row(7) = intNullToEmpty(dataReader("provider_id"))
                    row(8) = intNullToEmpty(dataReader("visit_type_id"))
                    row.Height = 45
                    ' Select runs for every matching row, so if a patient appears twice, the last
                    ' match ends up selected.
                    If row(0) = nPatientId Then
                        Me.fgCurrentPatients.Select(row.Index, 0)
                    End If
                End While
            Else
                '   '/// Check System Setting Flag for Hiding Missed or Canceled Visits
                sSql = "select hide_missed_appointments from system_settings"
                ' When the setting is blank or there is no row, the missed-check-in query below is
                ' included.
                dataReader = dbHelper.ExecuteReader(gDBConnection1, CommandType.Text, sSql)
                If dataReader.Read Then
                    sHideMissedAppointments = dataReader(0).ToString.Trim
                End If
                ' Closed before the same variable is reused for the main query on the same
                ' connection.
                dataReader.Close()

                sSql = ""
                Me.fgIncompleteNotes.Rows.RemoveRange(1, Me.fgIncompleteNotes.Rows.Count - 1)
                ' Remove waits for a click on a missed-visit row of the new list.
                Me.pbRemove.Enabled = False

                '   /// select the checked_in from Check Visit Status "MISSED AND CANCELLED"
                If sHideMissedAppointments = "" Then
                    ' Missed check-ins are those created within the last 180 days (getdate() - 180
                    ' subtracts days) with no visit on the same calendar day. Style 101 strips the
                    ' time, so the comparison is by date only. Columns 6 to 8 are null here, which
                    ' later marks these rows, and checked_in_id in column 1 is what pbRemove
                    ' deletes by.
                    sSql = " select a.patient_id, checked_in_id, a.last_name, a.first_name, b.create_dt, null, null, null, case_id, a.nick_name, b.provider_id, b.visit_type_id, a.middle_initial " & _
                        " from patient a, checked_in b " & _
                        " where a.patient_id = b.patient_id and b.create_dt between getdate() - 180 and getdate()  and not exists (select * from visits c where a.patient_id = c.patient_id and visit_date = convert(datetime,convert(varchar,b.create_dt,101))) "
                    If Me.cmbProvider.Text <> "" Then
                        sSql = sSql & " and b.provider_id = " & CInt(Me.cmbProvider.SelectedValue).ToString
                    End If
                    ' UNION ALL needs both halves to return the same 13 columns. Column names come
                    ' from the first half, which is why provider_id and visit_type_id can be read
                    ' by name only when this half is present.
                    sSql = sSql & " union all "
                End If
                ' Visits with note_completed = 'N', with the provider taken from the visit's case.
                ' visit_id fills column 1, and the provider and visit type ids are the literal 0.
                sSql = sSql & " select a.patient_id, a.visit_id, b.last_name, b.first_name, a.visit_date, d.description, c.first_name, c.last_name, null, b.nick_name, 0, 0, b.middle_initial  " & _
                 " from visits a, patient b, providers c, visit_type d, cases e " & _
                 " where note_completed = 'N' and a.patient_id = b.patient_id and a.visit_type_id = d.visit_type_id and a.patient_id = e.patient_id and a.case_id = e.case_id and e.provider_id *= c.provider_id"

                ' This filter covers only this half; the missed half got its own clause before
                ' UNION ALL.
                If Me.cmbProvider.Text <> "" Then
                    sSql = sSql & " and e.provider_id = " & CInt(Me.cmbProvider.SelectedValue).ToString
                End If
                ' Ordinals refer to union columns: 5 date, 3 last name, 4 first name; 8,7,5 is
                ' provider last name, provider first name, then date. SQL Server sorts nulls first
                ' in ascending order, so under the provider sort the missed rows lead.
                If Me.rbVisitDate.Checked Then
                    sSql = sSql & " order by 5,3,4"
                ElseIf Me.rbPatName.Checked Then
                    sSql = sSql & " order by 3,4"
                Else
                    sSql = sSql & " order by 8,7,5"
                End If

                dataReader = dbHelper.ExecuteReader(gDBConnection1, CommandType.Text, sSql)

                While dataReader.Read
                    row = Me.fgIncompleteNotes.Rows.Add
                    row(0) = intNullToEmpty(dataReader(0))
                    row(1) = intNullToEmpty(dataReader(1))
                    sFirstName = sNullToEmpty(dataReader(3))
                    sLastName = sNullToEmpty(dataReader(2))
                    sNickName = sNullToEmpty(dataReader(9))
                    If sNickName <> "" Then
                        If gNickNameRule = "Replace" Then
                            sFirstName = sNickName
                        ElseIf gNickNameRule = "Combine" Then
                            sFirstName = sFirstName & " """ & sNickName & """"
                        End If
                    End If
                    '   /// We don't want to have the name reversed for an Incomplete Note because for them is useless
                    If gCurrentPatientsNameDisplayRuleInc = "Y" Then
                        If gCurrentPatientsNameDisplayRule = "FI" Then
                            sLastName = sLastName.Substring(0, 1) & "."
                        ElseIf gCurrentPatientsNameDisplayRule = "IL" Then
                            sFirstName = sFirstName.Substring(0, 1) & "."
                        End If
                    End If
                    ' Unlike the checked-in list, the middle initial is added here even when a
                    ' nickname is shown.
                    If gDisplayMiddleName Then
                        If sNullToEmpty(dataReader("middle_initial")) <> "" Then
                            sFirstName = sFirstName & " " & sNullToEmpty(dataReader("middle_initial"))
                        End If
                    End If
                    row(3) = sFirstName & " " & sLastName
                    ' The column layout differs from the checked-in grid: the date goes in column
                    ' 2 and the name in column 3.
                    If Not dataReader.IsDBNull(4) Then row(2) = dtNullToEmpty(dataReader(4))
                    row(4) = sNullToEmpty(dataReader(6)) & " " & sNullToEmpty(dataReader(7))
                    row(5) = sNullToEmpty(dataReader(5))
                    ' Only rows from the missed-check-in half have all three columns null, because
                    ' visit_type is an inner join in the other half. The asterisk marker is what
                    ' fgIncompleteNotes_Click compares against, so both strings must match
                    ' exactly.
                    If dataReader.IsDBNull(5) And dataReader.IsDBNull(6) And dataReader.IsDBNull(7) Then
                        row(4) = "***********************************"
                        row(5) = "***********************************"
                    End If
                    row(6) = intNullToEmpty(dataReader(8))
                    ' Without the missed half, the literal 0 columns have no name, so a lookup by
                    ' name would fail. Zeros are written directly instead, which is the same value
                    ' those rows would carry anyway.
                    If sHideMissedAppointments = "" Then
                        row(7) = intNullToEmpty(dataReader("provider_id"))
                        row(8) = intNullToEmpty(dataReader("visit_type_id"))
                    Else
                        row(7) = 0
                        row(8) = 0
                    End If
                    row.Height = 45

                End While
            End If
        Catch ex As Exception
            ' On an error the grid keeps any rows already added before the exception.
            MessageBox.Show(ex.ToString)
        Finally
            ' Runs on every path, including early errors, so the reader is not left open on the
            ' shared connection.
            If Not dataReader Is Nothing Then
                If Not dataReader.IsClosed Then
                    dataReader.Close()
                End If
            End If
        End Try

    End Sub

    ''' <summary>
    ''' A double-click behaves exactly like pressing Select.
    ''' </summary>
    Private Sub fgCurrentPatients_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgCurrentPatients.DoubleClick

        Me.btnSelect.PerformClick()

    End Sub

    Private Sub fgIncompleteNotes_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgIncompleteNotes.DoubleClick
        Me.btnSelect.PerformClick()
    End Sub

    Private Sub btnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect.Click

        If rbCheckedIn.Checked Then
            ' Row is below Rows.Fixed when the header or nothing is current, so nothing is raised.
            If Me.fgCurrentPatients.Row < Me.fgCurrentPatients.Rows.Fixed Then Exit Sub
            If gInPhaseEnabled Or gSchedulerEnabled Then
                ' The case id is taken only when InPhase or the scheduler is enabled, and an empty
                ' cell gives case id 0.
                If Me.fgCurrentPatients(Me.fgCurrentPatients.Row, 6) <> Nothing Then
                    gnSelectedCaseId = CType(Me.fgCurrentPatients(Me.fgCurrentPatients.Row, 6), Integer)
                Else
                    gnSelectedCaseId = 0
                End If
            End If
            ' The form is hidden before the event is raised, and the timer is stopped and disposed
            ' before Close, so no Tick reloads a closing form.
            Me.Visible = False
            gnCurrentProviderId = CType(Me.fgCurrentPatients(Me.fgCurrentPatients.Row, 7), Integer)
            RaiseEvent PatientSelectedWithVisitType(CType(Me.fgCurrentPatients(Me.fgCurrentPatients.Row, 0), Integer), Nothing, True, 0, CType(Me.fgCurrentPatients(Me.fgCurrentPatients.Row, 8), Integer))
        Else
            If Me.fgIncompleteNotes.Row < Me.fgIncompleteNotes.Rows.Fixed Then Exit Sub
            If gInPhaseEnabled Or gSchedulerEnabled Then
                If Me.fgIncompleteNotes(Me.fgIncompleteNotes.Row, 6) <> Nothing Then
                    gnSelectedCaseId = CType(Me.fgIncompleteNotes(Me.fgIncompleteNotes.Row, 6), Integer)
                Else
                    gnSelectedCaseId = 0
                End If
            End If
            Me.Visible = False
            gnCurrentProviderId = CType(Me.fgIncompleteNotes(Me.fgIncompleteNotes.Row, 7), Integer)
            ' Rows from the visits half carry 0 in columns 7 and 8, so the provider id and visit
            ' type sent here are 0 for them.
            RaiseEvent PatientSelectedWithVisitType(CType(Me.fgIncompleteNotes(Me.fgIncompleteNotes.Row, 0), Integer), Nothing, True, 0, CType(Me.fgIncompleteNotes(Me.fgIncompleteNotes.Row, 8), Integer))
        End If
        tUpdateTimer.Enabled = False
        tUpdateTimer.Dispose()
        Me.Close()

    End Sub

    ''' <summary>
    ''' Only this view starts the timer, so auto-refresh applies to the checked-in list alone.
    ''' Remove is hidden because it acts only on missed check-ins.
    ''' </summary>
    Private Sub rbCheckedIn_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbCheckedIn.CheckedChanged
        If Me.rbCheckedIn.Checked Then
            Me.fgIncompleteNotes.Visible = False
            Me.pnlIncompleteNotes.Visible = False
            Me.fgCurrentPatients.Visible = True
            Me.pnlSortForCheckedIn.Visible = True
            Me.pbRemove.Visible = False
            Call Me.Populate()
            tUpdateTimer.Start()
        End If

    End Sub

    Private Sub rbIncompleteNotes_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbIncompleteNotes.CheckedChanged

        If rbIncompleteNotes.Checked Then
            ' Stopped first because each Tick would re-query this list, which disables Remove and
            ' drops the user's row choice.
            tUpdateTimer.Stop()
            Me.fgIncompleteNotes.Visible = True
            Me.pnlIncompleteNotes.Visible = True
            Me.fgCurrentPatients.Visible = False
            Me.pnlSortForCheckedIn.Visible = False
            Me.pbRemove.Visible = True
            Call Me.Populate()
        End If

    End Sub

    ''' <summary>
    ''' Each sort handler reloads only for the button that became checked, so the partner that
    ''' unchecks does not cause a second query.
    ''' </summary>
    Private Sub rbSortPatientName_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbSortPatientName.CheckedChanged
        If Me.rbSortPatientName.Checked Then
            Call Me.Populate()
        End If

    End Sub

    Private Sub rbSortTimeIn_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbSortTimeIn.CheckedChanged
        If Me.rbSortTimeIn.Checked Then
            Call Me.Populate()
        End If

    End Sub

    Private Sub rbVisitDate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbVisitDate.CheckedChanged
        If Me.rbVisitDate.Checked Then
            Call Me.Populate()
        End If
    End Sub

    Private Sub rbPatName_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbPatName.CheckedChanged
        If Me.rbPatName.Checked Then
            Call Me.Populate()
        End If
    End Sub

    Private Sub rbProvider_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbProvider.CheckedChanged
        If Me.rbProvider.Checked Then
            Call Me.Populate()
        End If
    End Sub

    Private Sub pbRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbRemove.Click
        If MessageBox.Show("Are you sure you wish to remove this missed visit?", "Delete Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            Dim sSql As String
            ' Deletes the checked_in row using the patient id from column 0 and the checked_in_id
            ' from column 1. Remove is enabled only after clicking a marked missed row, and
            ' Populate disables it again after the reload.
            sSql = "delete from checked_in where patient_id = " & CInt(Me.fgIncompleteNotes(Me.fgIncompleteNotes.Row, 0)).ToString & " and checked_in_id = " & CInt(Me.fgIncompleteNotes(Me.fgIncompleteNotes.Row, 1)).ToString
            dbHelper.ExecuteNonQuery(gDBConnection1, CommandType.Text, sSql)
            Populate()
        End If

    End Sub

    Private Sub fgIncompleteNotes_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgIncompleteNotes.Click
        ' The Remove button is enabled only for rows carrying the missed-check-in marker that
        ' Populate writes into column 4.
        If Me.fgIncompleteNotes(Me.fgIncompleteNotes.Row, 4) = "***********************************" Then
            Me.pbRemove.Enabled = True
        Else
            Me.pbRemove.Enabled = False
        End If
    End Sub

    Private Sub pbGoToNote_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbGoToNote.Click

        If rbCheckedIn.Checked Then
            If gInPhaseEnabled Or gSchedulerEnabled Then
                If Me.fgCurrentPatients(Me.fgCurrentPatients.Row, 6) <> Nothing Then
                    gnSelectedCaseId = CType(Me.fgCurrentPatients(Me.fgCurrentPatients.Row, 6), Integer)
                Else
                    gnSelectedCaseId = 0
                End If
            End If
            Me.Visible = False
            gnCurrentProviderId = CType(Me.fgCurrentPatients(Me.fgCurrentPatients.Row, 7), Integer)
            ' A checked-in patient is taken to a visit dated today, with the case and provider set
            ' as in btnSelect_Click.
            RaiseEvent PatientSelectedGoToVisit(CType(Me.fgCurrentPatients(Me.fgCurrentPatients.Row, 0), Integer), Nothing, True, 0, Today, CType(Me.fgCurrentPatients(Me.fgCurrentPatients.Row, 8), Integer))
        Else
            If gInPhaseEnabled Or gSchedulerEnabled Then
                If Me.fgIncompleteNotes(Me.fgIncompleteNotes.Row, 6) <> Nothing Then
                    gnSelectedCaseId = CType(Me.fgIncompleteNotes(Me.fgIncompleteNotes.Row, 6), Integer)
                Else
                    gnSelectedCaseId = 0
                End If
            End If
            Me.Visible = False
            gnCurrentProviderId = CType(Me.fgIncompleteNotes(Me.fgIncompleteNotes.Row, 7), Integer)
            ' Column 2 holds visit_date for incomplete notes, or the check-in create_dt for missed
            ' rows.
            RaiseEvent PatientSelectedGoToVisit(CType(Me.fgIncompleteNotes(Me.fgIncompleteNotes.Row, 0), Integer), Nothing, True, 0, CType(Me.fgIncompleteNotes(Me.fgIncompleteNotes.Row, 2), Date), CType(Me.fgIncompleteNotes(Me.fgIncompleteNotes.Row, 8), Integer))
        End If
        tUpdateTimer.Enabled = False
        tUpdateTimer.Dispose()
        Me.Close()
    End Sub

    Private Sub cmbProvider_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbProvider.SelectedIndexChanged

        ' Stores the choice in gCurrentProviderFilter so LoadComplete restores it the next time
        ' the form opens; an empty combo stores 0.
        If Not _bInitializing Then
            If Me.cmbProvider.Text = "" Then
                gCurrentProviderFilter = 0
            Else
                gCurrentProviderFilter = CType(Me.cmbProvider.SelectedValue, Integer)
            End If

            Call Me.Populate()

        End If
    End Sub

    ''' <summary>
    ''' Ticks occur only after rbCheckedIn_CheckedChanged starts the timer and before the incomplete
    ''' view or closing stops it.
    ''' </summary>
    Private Sub tUpdateTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tUpdateTimer.Tick
        Populate()
    End Sub

    Private Sub CurrentPatients_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Also covers closing the form without choosing a patient, when neither button handler has
        ' stopped the timer.
        tUpdateTimer.Enabled = False
        tUpdateTimer.Dispose()
    End Sub
End Class
