' Shows a waiting-room board of checked-in patients and refreshes it from the database on a timer.
' LoadComplete reads the display settings once. Each timer tick then calls Populate, which
' rebuilds the grid. Patients who have a room are listed first, most recently updated first,
' followed by patients without a room, newest check-in first, unless a setting hides that second
' group. Rows flagged for sound are collected during the rebuild, and TurnOffSound then clears
' those flags in the database so a flag is acted on only by the refresh that first reads it.
Option Explicit On

Imports System.Data.SqlClient
Imports C1.Win.C1FlexGrid
Imports Melralin.Solutions.swdbhelper.dbHelper
Imports Melralin.Solutions.swWindowControls
Imports Melralin.Solutions.globals.swglobals
Imports Melralin.Solutions.swfunctions.swfunctions
Imports Melralin.Solutions.swinkBaseControls.swinkBaseControls
Imports Melralin.Solutions.swfrmStandard.swfrmStandard
Imports Melralin.Solutions.swfrmStandardSave.swfrmStandardSave
Imports Melralin.Solutions.swfrmBase.swfrmBase
Imports Melralin.Solutions.swfrmWfStandard.swfrmWfStandard
Imports dbHelper.dbHelper
Imports Melralin.Solutions.swwbaseinterface.swwbaseInterface
Public Class WaitingRoom

    Dim bLoadComplete As Boolean
    Dim bMoveLabel As Boolean
    Dim WaitingRoomWelcomeMessage As String
    Dim NumRowsDisplayed As Integer
    Dim bPlaySound As Boolean
    Dim bDontShowNotAssignedPatients As Boolean
    Dim CustomSoundFilePath As String
    ''' <summary>
    ''' Holds the checked_in_id of every row read with sound = 'Y' during one Populate; it is
    ''' emptied at the start of each Populate and passed to TurnOffSound at its end.
    ''' </summary>
    Dim aCheckIdsToSoundOff As New ArrayList
    Dim CustomSoundPlayer As System.Media.SoundPlayer

    Private Const itemRowHeight As Integer = 60
    Private btnTopScreenPosition As System.Drawing.Point
    Private btnBottomPosition As System.Drawing.Point

    ''' <summary>
    ''' Lets the base paint run first, then draws a horizontal gradient over the form background.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
        Melralin.Solutions.globals.swglobals.DrawGradientFromPaint(e, Me, System.Drawing.Drawing2D.LinearGradientMode.Horizontal)
    End Sub
    ''' <summary>
    ''' Must run before sounds can play, because it sets bLoadComplete, which PlayNotificationSound
    ''' checks; settings and the custom player are set up here, and the timer-driven Populate relies
    ''' on them.
    ''' </summary>
    Public Overrides Function LoadComplete(ByVal bnew As Boolean) As Boolean
        Dim iRoomX As Integer

        GetWaitingRoomParameters()
        lblHeader.Text = WaitingRoomWelcomeMessage

        ' Without a custom path CustomSoundPlayer stays Nothing, and PlayNotificationSound falls
        ' back to the system beep.
        If CustomSoundFilePath <> "" Then
            CustomSoundPlayer = New System.Media.SoundPlayer(CustomSoundFilePath)
        End If

        'Remove the top grey area of the form
        Me.Text = String.Empty
        Me.ControlBox = False

        iRoomX = lblRoom.Location.X
        ' The name column is sized to end 80 pixels before the room label's X position, so names
        ' line up under the header; Populate repeats this on every refresh.
        fgWaitingRoom.Cols("name").Width = iRoomX - 80

        bLoadComplete = True

    End Function

    ''' <summary>
    ''' Reads every settings row, so the last row read wins for the message and sound path; the two
    ''' flags are only ever set True, never reset, and NumRowsDisplayed changes only when the stored
    ''' value is above zero.
    ''' </summary>
    Private Sub GetWaitingRoomParameters()
        Dim sSql As String
        Dim dr As SqlClient.SqlDataReader

        sSql = "select welcome_msg, num_rows_displayed, sound_on_update, custom_sound_file_path, dont_show_not_assigned "
        sSql += " from waiting_room_settings "

        dr = ExecuteReader(gDBConnection1, CommandType.Text, sSql)
        While dr.Read
            WaitingRoomWelcomeMessage = sNullToEmpty(dr.Item("welcome_msg"))
            If intNullToEmpty(dr.Item("num_rows_displayed")) > 0 Then
                NumRowsDisplayed = intNullToEmpty(dr.Item("num_rows_displayed"))
            End If
            If sNullToEmpty(dr.Item("sound_on_update")) = "Y" Then
                bPlaySound = True
            End If
            If sNullToEmpty(dr.Item("dont_show_not_assigned")) = "Y" Then
                bDontShowNotAssignedPatients = True
            End If
            CustomSoundFilePath = sNullToEmpty(dr.Item("custom_sound_file_path"))
        End While
        dr.Close()
    End Sub

    ''' <summary>
    ''' Clears and refills the grid on each call; the same name formatting is used in both passes,
    ''' but only assigned rows can play a sound or get the check image.
    ''' </summary>
    Public Sub Populate()
        Dim sSql As String
        Dim dr As SqlClient.SqlDataReader
        Dim sFirstName As String = ""
        Dim sLastName As String = ""
        Dim sNickName As String = ""
        Dim iRoomX As Integer
        Dim row As Row

        aCheckIdsToSoundOff.Clear()

        fgWaitingRoom.Rows.RemoveRange(0, fgWaitingRoom.Rows.Count)
        iRoomX = lblRoom.Location.X
        fgWaitingRoom.Cols("name").Width = iRoomX - 80

        sSql = " select "

        ' TOP is applied to each query separately, so with num_rows_displayed = 5 the grid can
        ' hold up to 5 assigned plus 5 unassigned rows, before the blank filler rows.
        If NumRowsDisplayed > 0 Then
            sSql += " Top (" + NumRowsDisplayed.ToString + ") "
        End If

        sSql += " b.checked_in_id, a.last_name, a.first_name, b.create_dt, c.room_code, checked_in_id, a.nick_name, b.sound " & _
                    "  from patient a " & _
                    " inner join checked_in b on a.patient_id = b.patient_id " & _
                    " left outer join rooms c on b.room_id = c.room_id " & _
                    " where b.status = 'CheckedIn' and c.room_code is not null"

        ' A zero or negative office id leaves rows from all offices in the result.
        If gSystemOfficeId > 0 Then
            sSql += " and b.office_id = " + gSystemOfficeId.ToString + " "
        End If

        sSql += " order by b.update_dt desc "
        dr = ExecuteReader(gDBConnection1, CommandType.Text, sSql)
        While dr.Read
            sFirstName = sNullToEmpty(dr.Item("first_name"))
            sLastName = sNullToEmpty(dr.Item("last_name"))
            sNickName = sNullToEmpty(dr.Item("nick_name"))

            ' Example: first "Jo", nick "J", last "Lane" gives "J L." under Replace and "Jo "J"
            ' L." under Combine; any other rule value keeps "Jo L.".
            If sNickName <> "" Then
                If gNickNameRule = "Replace" Then
                    sFirstName = sNickName
                ElseIf gNickNameRule = "Combine" Then
                    sFirstName += " """ & sNickName & """"
                End If
            End If

            If sLastName.Length > 0 Then
                sFirstName += " " & sLastName.Substring(0, 1) & "."
            End If
            row = fgWaitingRoom.Rows.Add()
            row.Item("id") = intNullToEmpty(dr.Item("checked_in_id"))
            row.Item("name") = sFirstName
            row.Item("room") = sNullToEmpty(dr.Item("room_code"))
            If sNullToEmpty(dr.Item("sound")) = "Y" Then
                row.Item("sound") = sNullToEmpty(dr.Item("sound"))
                aCheckIdsToSoundOff.Add(intNullToEmpty(dr.Item("checked_in_id")))
                ' With sound_on_update on, this runs once per flagged assigned patient. The Stop
                ' before Play makes several calls restart a single sound rather than overlap.
                ' Unassigned patients never trigger a sound.
                If bPlaySound Then PlayNotificationSound()
            End If
            ' Column 1 gets the check image only for patients who have a room.
            fgWaitingRoom.SetCellImage(row.Index, 1, My.Resources.ok_48x48)
        End While
        dr.Close()
        'Loop through not assigned patients.
        If Not bDontShowNotAssignedPatients Then
            ' Same query as above but for rows with no room, ordered by check-in time instead of
            ' update time.
            sSql = " select "
            If NumRowsDisplayed > 0 Then
                sSql += " Top (" + NumRowsDisplayed.ToString + ") "
            End If

            sSql += " b.checked_in_id, a.last_name, a.first_name, b.create_dt, c.room_code, checked_in_id, a.nick_name, b.sound " & _
                        "  from patient a " & _
                        " inner join checked_in b on a.patient_id = b.patient_id " & _
                        " left outer join rooms c on b.room_id = c.room_id " & _
                        " where b.status = 'CheckedIn' and c.room_code is null "

            If gSystemOfficeId > 0 Then
                sSql += " and b.office_id = " + gSystemOfficeId.ToString + " "
            End If

            sSql += " order by b.create_dt desc"
            dr = ExecuteReader(gDBConnection1, CommandType.Text, sSql)
            While dr.Read
                sFirstName = sNullToEmpty(dr.Item("first_name"))
                sLastName = sNullToEmpty(dr.Item("last_name"))
                sNickName = sNullToEmpty(dr.Item("nick_name"))
                If sNickName <> "" Then
                    If gNickNameRule = "Replace" Then
                        sFirstName = sNickName
                    ElseIf gNickNameRule = "Combine" Then
                        sFirstName += " """ & sNickName & """"
                    End If
                End If
                ' Unassigned rows get the last initial with no trailing period, so "Jo Lane" shows
                ' as "Jo L".
                If sLastName.Length > 0 Then
                    sFirstName += " " + sLastName.Substring(0, 1)
                End If

                row = fgWaitingRoom.Rows.Add()

                row.Item("id") = intNullToEmpty(dr.Item("checked_in_id"))
                row.Item("name") = sFirstName
                row.Item("room") = sNullToEmpty(dr.Item("room_code"))
                If sNullToEmpty(dr.Item("sound")) = "Y" Then
                    row.Item("sound") = sNullToEmpty(dr.Item("sound"))
                    ' Flags on unassigned rows are still collected, so TurnOffSound clears them
                    ' even though they never played.
                    aCheckIdsToSoundOff.Add(intNullToEmpty(dr.Item("checked_in_id")))
                End If
            End While
            dr.Close()
        End If
        ' Clearing runs after both passes, using the second connection, while the readers on the
        ' first connection are already closed.
        TurnOffSound(aCheckIdsToSoundOff)

        fgWaitingRoom.ShowCursor = False
        fgWaitingRoom.RowSel = -1
        ' The cursor is hidden and no row is selected, so the first row does not appear
        ' highlighted on the display.
        If fgWaitingRoom.Rows.Count > 0 Then
            fgWaitingRoom.Rows.Item(0).Selected = False
        End If

        'Add more rows
        fgWaitingRoom.Rows.Add()
        ' Nine blank rows in total are appended after the data rows.
        fgWaitingRoom.Rows.Add()
        fgWaitingRoom.Rows.Add()
        fgWaitingRoom.Rows.Add()
        fgWaitingRoom.Rows.Add()
        fgWaitingRoom.Rows.Add()
        fgWaitingRoom.Rows.Add()
        fgWaitingRoom.Rows.Add()
        fgWaitingRoom.Rows.Add()

    End Sub

    ''' <summary>
    ''' Populate runs on every tick; the header is shifted down by 30 pixels only once, on the first
    ''' tick, because bMoveLabel stays True afterward.
    ''' </summary>
    Private Sub tUpdateTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tUpdateTimer.Tick
        If Not bMoveLabel Then
            'Move the header firther down
            Me.lblHeader.Location = New System.Drawing.Point(Me.lblHeader.Location.X, Me.lblHeader.Location.Y + 30)
            bMoveLabel = True
        End If
        Populate()
    End Sub
    Private Sub PlayNotificationSound()
        ' Ignores sound requests made before LoadComplete has finished.
        If Not bLoadComplete Then
            Exit Sub
        End If

        If CustomSoundPlayer Is Nothing = False Then
            CustomSoundPlayer.Stop()
            CustomSoundPlayer.Play()
        Else
            My.Computer.Audio.Stop()
            My.Computer.Audio.PlaySystemSound(Media.SystemSounds.Beep)
        End If
    End Sub

    ''' <summary>
    ''' Joins the ids into a comma-separated IN list, for example 12, 15 and 40 become "12, 15, 40",
    ''' and resets their sound flags in one update.
    ''' </summary>
    Private Sub TurnOffSound(ByVal aCheckinIds As ArrayList)
        Dim sSql As String
        Dim iCheckInId As Integer
        Dim sCheckInIds As String
        For Each iCheckInId In aCheckinIds
            If sCheckInIds <> "" Then
                sCheckInIds += ", "
            End If
            sCheckInIds += iCheckInId.ToString
        Next
        ' An empty id list sends no update at all.
        If sCheckInIds <> "" Then
            sSql = " update checked_in SET sound = null where checked_in_id IN (" + sCheckInIds + ") "
            ExecuteNonQuery(gDBConnection2, CommandType.Text, sSql)
        End If
    End Sub

End Class
