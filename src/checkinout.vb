' Keeps a list of patients who are currently checked in and lets staff check patients in through a
' search form, check them out, or open a room assignment form. Populate rebuilds the list from the
' checked_in table and reselects the patient who was selected before. It runs at construction,
' after each check-in or check-out, on every timer tick, and whenever the assignment form raises
' PopulateCheckin. The list columns are patient id, last name, first name, check-in time, room
' code and checked_in_id.
Imports Melralin.Solutions.swdbhelper.dbHelper
Imports Melralin.Solutions.globals.swglobals
Public Class CheckInOut
    Inherits Melralin.Solutions.swfrmStandard.swfrmStandard
    Public Event PatientSelected(ByVal PatientId As Integer, ByVal PatientName As String, ByVal PatientFromMenu As Boolean)
    ''' <summary>
    ''' Set by PatientSearched once the new check-in row is selected; read and then cleared by the
    ''' Activated handler.
    ''' </summary>
    Private bJustDidCheckin As Boolean = False

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        Populate()
        ' Selects the first row so that Check Out and Assign Room can act on it at once.
        If lvCheckedIn.Items.Count > 0 Then
            lvCheckedIn.Focus()
            lvCheckedIn.Items(0).Selected = True
            lvCheckedIn.Select()

        End If
    End Sub

    Public Sub Populate()
        Dim iSelectedPatientId As Integer
        Dim dr As SqlClient.SqlDataReader
        Dim sFirstName As String = ""
        Dim sLastName As String = ""
        Dim sQuery As String
        Dim lvCurItem As ListViewItem
        Dim lvItem As ListViewItem
        Dim sNickName As String = ""
        ' Saves the selected patient id before the list is cleared so the selection survives a
        ' refresh; it stays 0 when nothing is selected.
        If lvCheckedIn.SelectedItems.Count > 0 Then
            iSelectedPatientId = CInt(lvCheckedIn.SelectedItems(0).SubItems(0).Text)
        End If
        lvCheckedIn.Items.Clear()

        ' The *= operator is the older SQL Server outer join, so patients with no room still
        ' appear with a null room_code; the list is ordered by the second column, last name.
        sQuery = "select a.patient_id, a.last_name, a.first_name, b.create_dt, c.room_code, " & _
            "checked_in_id, a.nick_name " & _
            "  from patient a, checked_in b, rooms c " & _
            " where a.patient_id = b.patient_id and " & _
            " b.status = 'CheckedIn' and " & _
            " b.room_id *= c.room_id order by 2"

        dr = ExecuteReader(gDBConnection1, CommandType.Text, sQuery)
        While dr.Read()
            ' add first name, last name and create datetime
            lvItem = New ListViewItem(CStr(dr("patient_id")))

            sFirstName = sNullToEmpty(dr("first_name"))
            sLastName = sNullToEmpty(dr("last_name"))
            sNickName = sNullToEmpty(dr("nick_name"))
            lvItem.SubItems.Add(sLastName)

            ' With first name Ann and nickname Annie, Replace shows Annie and Combine shows Ann
            ' "Annie"; any other rule value keeps Ann.
            If sNickName <> "" Then
                If gNickNameRule = "Replace" Then
                    sFirstName = sNickName
                ElseIf gNickNameRule = "Combine" Then
                    sFirstName = sFirstName & " " & ControlChars.Quote & sNickName & ControlChars.Quote
                End If
            End If
            lvItem.SubItems.Add(sFirstName)
            ' Shows the time, such as 2:05 PM, then the first ten characters of the "u" format,
            ' which are the yyyy-MM-dd date.
            lvItem.SubItems.Add(CDate(dr("create_dt")).ToString("h:mm tt") & " " & CDate(dr("create_dt")).ToString("u").Substring(0, 10))

            ' Ordinal 4 is room_code, which is null when no room matched.
            If Not dr.IsDBNull(4) Then
                lvItem.SubItems.Add(dr("room_code"))
            Else
                lvItem.SubItems.Add("")
            End If

            ' Subitem 5 holds checked_in_id, which check-out and room assignment use to target
            ' this exact record.
            lvItem.SubItems.Add(dr("checked_in_id").ToString)
            Me.lvCheckedIn.AddRow(lvItem)
        End While
        dr.Close()


        ' Restores the saved selection by matching the patient id in column 0.
        For Each lvCurItem In lvCheckedIn.Items
            If Not lvCurItem.SubItems(0) Is Nothing Then
                If CInt(lvCurItem.SubItems(0).Text) = iSelectedPatientId Then
                    Me.lvCheckedIn.SelectedIndices.Add(lvCurItem.Index)
                End If
            End If
        Next

    End Sub

    Private Sub pbSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbSearch.Click

        Dim PatientSearch As New Melralin.Solutions.chirowrite.patient.PatientSearch(2)
        CenterMdiWindow(PatientSearch)
        ' The search form's PatientSearch event hands the chosen id to PatientSearched.
        AddHandler PatientSearch.PatientSearch, AddressOf Me.PatientSearched
        PatientSearch.Show()
    End Sub

    Private Sub pbCheckOut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbCheckOut.Click
        Dim sQuery As String

        If lvCheckedIn.SelectedItems.Count > 0 Then
            ' Closes only the selected check-in record. The refresh then drops it from the list,
            ' because only CheckedIn rows are loaded.
            sQuery = "update checked_in set status = 'CheckedOut', checked_out_dt = getdate() where patient_id = " + lvCheckedIn.SelectedItems(0).SubItems(0).Text + " and checked_in_id = " + lvCheckedIn.SelectedItems(0).SubItems(5).Text
            ExecuteNonQuery(gDBConnection1, CommandType.Text, sQuery)
            Populate()
        Else
            System.Windows.Forms.MessageBox.Show("Please choose a row before pressing Select")
        End If
    End Sub

    Private Sub PatientSearched(ByVal PatientId As Integer)
        Dim iCnt As Integer = 0
        Dim sQuery As String

        ' Inserts only when the patient has no open check-in, so picking the same patient twice
        ' creates no duplicate; the room starts out null.
        sQuery = "if not exists (select * from checked_in where patient_id = " + PatientId.ToString + " and status = 'CheckedIn') " + _
            " insert into checked_in (patient_id, room_location, status, create_dt, create_employee_id) values (" + _
            PatientId.ToString + ", null, 'CheckedIn', getdate(), " + gnEmployeeId.ToString + ")"

        ExecuteNonQuery(gDBConnection1, CommandType.Text, sQuery)
        Populate()
        ' populate so patient is already checked in


        If gLaunchCheckinAssignments = True Then
            ' select the patient that was just checked in
            While iCnt < lvCheckedIn.Items.Count
                If lvCheckedIn.Items(iCnt).SubItems(0).Text.Trim = PatientId.ToString.Trim Then
                    lvCheckedIn.Items(iCnt).Selected = True
                    bJustDidCheckin = True
                    ' Pushes the counter to the end so the loop stops after the first match.
                    iCnt = lvCheckedIn.Items.Count
                End If
                iCnt += 1
            End While
        End If


    End Sub

    Private Sub pbAssignRoom_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbAssignRoom.Click
        Dim frmCheckinAssignment As CheckInAssign
        If lvCheckedIn.SelectedItems.Count > 0 Then
            ' Passes the patient id, the checked_in_id, and a "First Last" name built from columns
            ' 2 and 1.
            frmCheckinAssignment = New CheckInAssign(CInt(lvCheckedIn.SelectedItems(0).SubItems(0).Text), CInt(lvCheckedIn.SelectedItems(0).SubItems(5).Text), lvCheckedIn.SelectedItems(0).SubItems(2).Text & " " & lvCheckedIn.SelectedItems(0).SubItems(1).Text)
            ' The assignment form calls Populate back so the room column refreshes.
            AddHandler frmCheckinAssignment.PopulateCheckin, AddressOf Me.Populate

            frmCheckinAssignment.MdiParent = Me.MdiParent
            CenterMdiWindow(frmCheckinAssignment)

            frmCheckinAssignment.Show()

        Else
            System.Windows.Forms.MessageBox.Show("Please choose a row before pressing Select")
        End If
    End Sub

    Private Sub CheckInOut_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        If bJustDidCheckin Then

            ' Opens room assignment for the row that PatientSearched selected, once this form
            ' becomes active again.
            pbAssignRoom_Click(Me, System.EventArgs.Empty)
        End If
        bJustDidCheckin = False
    End Sub

    Private Sub tUpdateTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tUpdateTimer.Tick
        ' Refreshes on each tick so that changes made elsewhere to checked_in appear, with the
        ' selection kept.
        Populate()
    End Sub
End Class
